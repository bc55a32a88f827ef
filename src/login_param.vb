''' <summary>
''' Edits the email, phone and fax of one prawa row chosen by id. On Shown it sets the background
''' from glowna.kolor1 and loads the row into three text boxes. Enter, Tab, Down and Up move between
''' the boxes and Escape closes. PageDown, or Enter in the last box, calls zapisz, which writes the
''' row and closes the form. All database work goes through glowna's shared command and reader.
''' </summary>
Public Class login_param
    ''' <summary>
    ''' The caller sets both before showing the form: id selects the row to load and save, and both
    ''' form the title.
    ''' </summary>
    Public id, nazwisko As String

    Private Sub login_param_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub login_param_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' kolor1 is read at fixed positions, with characters 1-3, 5-7 and 9-11 giving red, green
        ' and blue. For example, "012,034,056" yields 12, 34, 56. Each part must convert to an
        ' integer from 0 to 255.
        Me.BackColor = Color.FromArgb(CInt(Mid(glowna.kolor1, 1, 3)), CInt(Mid(glowna.kolor1, 5, 3)), CInt(Mid(glowna.kolor1, 9, 3)))
        TextBox1.Focus()
        Me.Text = id + "  " + nazwisko
        glowna.sql = "select * from prawa where id=@id;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@id", id)
        glowna.myReader = glowna.myCommand.ExecuteReader()
        ' If no row matches, the boxes stay unchanged. If several rows match, the last one's
        ' values remain.
        While glowna.myReader.Read
            TextBox1.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("email")))
            TextBox2.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("telefon")))
            TextBox3.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fax")))
        End While
        glowna.myReader.Close()
        glowna.myCommand.Parameters.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' KeyData includes modifiers, so Shift+Tab does not match here. SuppressKeyPress keeps the
        ' key from reaching the box.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox1.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' In the last box, the forward keys save instead of moving focus.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            zapisz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz()
        End If
    End Sub

    ''' <summary>
    ''' Each value goes through format_utf before the update. ExecuteScalar's result is ignored, and
    ''' parameters are cleared so later users of the shared command start empty. Closing here makes
    ''' every save path end the dialog.
    ''' </summary>
    Public Function zapisz()
        glowna.sql = "update prawa " & "set email=@email, telefon=@telefon, fax=@fax where id=@id;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@email", glowna.format_utf(TextBox1.Text))
        glowna.myCommand.Parameters.AddWithValue("@telefon", glowna.format_utf(TextBox2.Text))
        glowna.myCommand.Parameters.AddWithValue("@fax", glowna.format_utf(TextBox3.Text))
        glowna.myCommand.Parameters.AddWithValue("@id", id)
        glowna.myCommand.ExecuteScalar()
        glowna.myCommand.Parameters.Clear()
        Me.Close()
    End Function
End Class
