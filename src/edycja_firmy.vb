''' <summary>
''' Company data: the one row of firma that the printouts read. Enter, Tab and Down go to the next
''' field (from the last one they save), Up to the previous one, PageDown saves and closes, and
''' Escape closes without saving.
''' </summary>
Public Class edycja_firmy
    ''' <summary>
    ''' Column names paired by index with the boxes from pola(): entry i of one goes with entry i of
    ''' the other, so both lists must keep the same order and length.
    ''' </summary>
    Private ReadOnly kolumny() As String = {"nodb", "nodb1", "nodb2", "nodb3", "nodb4", "uodb", "kodb", "modb", "nip_kraj", "regon", "tel", "e_mail", "www",
                                            "bodb", "nrbo", "bodb1", "nrbo1", "bodb2", "nrbo2", "bodb3", "nrbo3", "bodb4", "nrbo4"}

    ''' <summary>The fields in the order of kolumny.</summary>
    Private Function pola() As TextBox()
        Return {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12,
                TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23}
    End Function

    Private Sub edycja_firmy_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.BackColor = Color.FromArgb(CInt(Mid(glowna.kolor1, 1, 3)), CInt(Mid(glowna.kolor1, 5, 3)), CInt(Mid(glowna.kolor1, 9, 3)))
        ' Every row of firma is read, so with more than one row the last one is shown. With no
        ' rows, the boxes keep their earlier text.
        glowna.sql = "select * from firma;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myReader = glowna.myCommand.ExecuteReader()
        While glowna.myReader.Read
            For i As Integer = 0 To kolumny.Length - 1
                ' GetOrdinal throws when a listed column is missing from firma, and
                ' Convert.ToString turns a NULL into an empty string. pola() builds a new array on
                ' each pass.
                pola()(i).Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal(kolumny(i))))
            Next
        End While
        ' The reader is closed before anything else uses the shared command, since a MySQL
        ' connection can hold only one open reader at a time.
        glowna.myReader.Close()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown, TextBox3.KeyDown, TextBox4.KeyDown, TextBox5.KeyDown, TextBox6.KeyDown, TextBox7.KeyDown, TextBox8.KeyDown, TextBox9.KeyDown, TextBox10.KeyDown, TextBox11.KeyDown, TextBox12.KeyDown, TextBox13.KeyDown, TextBox14.KeyDown, TextBox15.KeyDown, TextBox16.KeyDown, TextBox17.KeyDown, TextBox18.KeyDown, TextBox19.KeyDown, TextBox20.KeyDown, TextBox21.KeyDown, TextBox22.KeyDown, TextBox23.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If sender Is TextBox23 Then zapisz() Else Me.SelectNextControl(sender, True, True, False, False)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            Me.SelectNextControl(sender, False, True, False, False)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz()
        End If
    End Sub

    Public Function zapisz()
        ' Builds "update firma set nodb=@nodb,nodb1=@nodb1,..." from kolumny. There is no where
        ' clause, so every row of firma gets these values.
        glowna.sql = "update firma set " & String.Join(",", kolumny.Select(Function(k) k & "=@" & k)) & ";"
        glowna.myCommand.CommandText = glowna.sql
        ' Parameters are cleared both before and after, because glowna.myCommand is shared and
        ' other code runs its own SQL text on it.
        glowna.myCommand.Parameters.Clear()
        For i As Integer = 0 To kolumny.Length - 1
            glowna.myCommand.Parameters.AddWithValue("@" & kolumny(i), pola()(i).Text)
        Next
        glowna.myCommand.ExecuteScalar()
        glowna.myCommand.Parameters.Clear()
        Me.Close()
    End Function
End Class
