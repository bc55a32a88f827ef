' Shows and navigates the records in Form1_stara. When the grid's current row changes, five grid
' cells and one row of table zl, looked up by the value in cell 0, are copied into the text boxes.
' After that every field is disabled and tryb is cleared. wlacz and wylacz switch the fields on
' and off, and czysc empties them. The KeyDown handlers move focus from field to field, send
' PageDown to Button1_Click, and treat Escape as either dropping the row being added or reloading
' the selected row. All database access goes through the shared glowna.myCommand and
' glowna.myReader.
Imports System.Data.OleDb
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Partial Public Class Form1_stara
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on every grid selection change and is also called directly by the Escape branches
    ''' below, where it discards unsaved edits by re-reading the row from the grid and the database.
    ''' With no current row the form is cleared instead. Either way it ends in wylacz, so the form
    ''' is always left read-only with tryb empty.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Dim wczytane As Short

        If DataGridView1.CurrentRow IsNot Nothing Then
            TextBox1.Text = "ZL"
            ' Cells 0 to 4 go to TextBox2, TextBox11, TextBox15, TextBox35 and TextBox3. The value
            ' in TextBox15 is provisional, because any zl row read below overwrites it with modb.
            TextBox2.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value
            TextBox11.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
            TextBox15.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value
            TextBox35.Text = Format(Convert.ToDouble(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value), "0.00")
            TextBox3.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value

            wczytane = 0


            ' glowna.myCommand is shared, so Parameters.Clear removes any parameters left by an
            ' earlier caller before @nrd is added.
            glowna.sql = "select * from zl where nrd=@nrd ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            ' Convert.ToString makes the parameter a string even when cell 0 holds a number.
            glowna.myCommand.Parameters.AddWithValue("@nrd", Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value))
            glowna.myReader = glowna.myCommand.ExecuteReader()

            Try
                ' Each row read overwrites the same boxes, so when several rows match, the last
                ' one wins. When none match, the zl fields keep the text of the previously
                ' selected record, while TextBox2, 3, 11, 15 and 35 still change. Convert.ToString
                ' turns DBNull into an empty string.
                While glowna.myReader.Read()
                    TextBox5.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                    TextBox6.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                    TextBox7.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                    TextBox12.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1")))
                    TextBox13.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb")))
                    TextBox14.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb")))
                    TextBox15.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb")))
                    TextBox16.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon")))

                    ' A MySQL zero or invalid date cannot become a .NET DateTime, so GetDateTime runs
                    ' only when IsValidDateTime is true. Otherwise TextBox21 is left empty.
                    If glowna.myReader.GetMySqlDateTime("data_zal").IsValidDateTime = True Then TextBox21.Text = Format(glowna.myReader.GetMySqlDateTime("data_zal").GetDateTime, "dd.MM.yyyy") Else TextBox21.Text = ""
                    TextBox21A.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwa_zal1")))
                    TextBox22.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("ulica_zal1")))
                    TextBox23.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                    TextBox24.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                    TextBox25.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                    TextBox26.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))

                    ' Same guard as the loading date. An invalid unloading date leaves TextBox27
                    ' empty.
                    If glowna.myReader.GetMySqlDateTime("data_roz").IsValidDateTime = True Then TextBox27.Text = Format(glowna.myReader.GetMySqlDateTime("data_roz").GetDateTime, "dd.MM.yyyy") Else TextBox27.Text = ""
                    TextBox27A.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwa_zal2")))
                    TextBox28.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("ulica_zal2")))
                    TextBox29.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                    TextBox30.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                    TextBox30A.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                    TextBox30B.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                    TextBox31.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj1")))
                    TextBox32.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj2")))
                    TextBox33.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uwagi1")))
                    TextBox34.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uwagi2")))

                    TextBox36.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waluta")))
                    ComboBox1.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("spz")))
                    TextBox37.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tez")))
                    wczytane = wczytane + 1
                End While
            Finally
                ' Closing the reader in Finally matters because a MySQL connection allows only one
                ' open reader at a time. A reader left open after a failing GetOrdinal would make
                ' the next command on glowna.myCommand fail.
                glowna.myReader.Close()
            End Try

            If DataGridView1.RowCount > 7 Then
                DataGridView1.Columns(0).Width = 43
            Else
                DataGridView1.Columns(0).Width = 60
            End If

        Else

            ' czysc sets ComboBox1.SelectedIndex to 0, which needs the combo to hold at least one
            ' item.
            czysc()

        End If
        wylacz()

    End Sub

    ''' <summary>
    ''' Enables the editable fields. TextBox1 and TextBox2 are not included, so the "ZL" prefix and
    ''' the number from cell 0 stay locked while editing. It is declared as a Function without a
    ''' return type, so it returns Nothing as Object and is called only for its effect.
    ''' </summary>
    Public Function wlacz()
        TextBox3.Enabled = True
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        TextBox7.Enabled = True
        TextBox11.Enabled = True
        TextBox12.Enabled = True
        TextBox13.Enabled = True
        TextBox14.Enabled = True
        TextBox15.Enabled = True
        TextBox16.Enabled = True
        TextBox21.Enabled = True
        TextBox21A.Enabled = True
        TextBox22.Enabled = True
        TextBox23.Enabled = True
        TextBox24.Enabled = True
        TextBox25.Enabled = True
        TextBox26.Enabled = True
        TextBox27.Enabled = True
        TextBox27A.Enabled = True
        TextBox28.Enabled = True
        TextBox29.Enabled = True
        TextBox30.Enabled = True
        TextBox30A.Enabled = True
        TextBox30B.Enabled = True
        TextBox31.Enabled = True
        TextBox32.Enabled = True
        TextBox33.Enabled = True
        TextBox34.Enabled = True
        TextBox35.Enabled = True
        TextBox36.Enabled = True
        TextBox37.Enabled = True
        ComboBox1.Enabled = True
    End Function

    ''' <summary>
    ''' Disables every field, including TextBox1 and TextBox2. It also resets tryb to an empty
    ''' string, which ends both the "dopisanie" and "edycja" handling in the KeyDown handlers below.
    ''' </summary>
    Public Function wylacz()
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox5.Enabled = False
        TextBox6.Enabled = False
        TextBox7.Enabled = False
        TextBox11.Enabled = False
        TextBox12.Enabled = False
        TextBox13.Enabled = False
        TextBox14.Enabled = False
        TextBox15.Enabled = False
        TextBox16.Enabled = False
        TextBox21.Enabled = False
        TextBox21A.Enabled = False
        TextBox22.Enabled = False
        TextBox23.Enabled = False
        TextBox24.Enabled = False
        TextBox25.Enabled = False
        TextBox26.Enabled = False
        TextBox27.Enabled = False
        TextBox27A.Enabled = False
        TextBox28.Enabled = False
        TextBox29.Enabled = False
        TextBox30.Enabled = False
        TextBox30A.Enabled = False
        TextBox30B.Enabled = False
        TextBox31.Enabled = False
        TextBox32.Enabled = False
        TextBox33.Enabled = False
        TextBox34.Enabled = False
        TextBox35.Enabled = False
        TextBox36.Enabled = False
        TextBox37.Enabled = False
        ComboBox1.Enabled = False
        ' With tryb empty, Escape in any field reloads the selected row instead of removing it.
        tryb = ""

    End Function

    ''' <summary>
    ''' Empties the text boxes and four labels. ComboBox1 goes back to its first item rather than
    ''' being blanked.
    ''' </summary>
    Public Function czysc()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        TextBox14.Text = ""
        TextBox15.Text = ""
        TextBox16.Text = ""
        TextBox21.Text = ""
        TextBox21A.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        TextBox25.Text = ""
        TextBox26.Text = ""
        TextBox27.Text = ""
        TextBox27A.Text = ""
        TextBox28.Text = ""
        TextBox29.Text = ""
        TextBox30.Text = ""
        TextBox30A.Text = ""
        TextBox30B.Text = ""
        TextBox31.Text = ""
        TextBox32.Text = ""
        TextBox33.Text = ""
        TextBox34.Text = ""
        TextBox35.Text = ""
        TextBox36.Text = ""
        TextBox37.Text = ""
        ComboBox1.SelectedIndex = 0

        Label11.Text = ""
        Label12.Text = ""
        Label14.Text = ""
        Label15.Text = ""

    End Function

    ''' <summary>
    ''' KeyData includes modifier keys, so only the plain keys match and Shift+Enter or Ctrl+Down do
    ''' nothing. Focus runs 1, 2, 3, 5, 6, 7, 11, 12, 13, 14, 15, and Up goes one step back.
    ''' SuppressKeyPress stops the key from also reaching the text box.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox2.Focus() : e.SuppressKeyPress = True
        ' PageDown passes this KeyEventArgs to Button1_Click as its EventArgs, and it works the
        ' same way from every field.
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            ' In "dopisanie" mode Escape removes the grid's current row, the one being added. In
            ' any other mode focus returns to the grid and SelectionChanged reloads the row,
            ' discarding edits. CurrentRow must not be Nothing here, or the index lookup throws.
            If tryb = "dopisanie" Then
                ' In TextBox1 and TextBox2 the removal leaves focus where it is, while the
                ' handlers from TextBox3 on also move focus to the grid.
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox3.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox1.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' The date must parse through glowna.txt_to_date. If it parses but differs from
            ' today's date written as dd.MM.yyyy, the _okno_ dialog opens modally with its warning
            ' text, and focus still moves on once it closes. Because the check compares text, a
            ' valid date written in another form also opens the dialog.
            If IsDate(glowna.txt_to_date(TextBox3.Text)) = True Then
                If TextBox3.Text <> Format(Now, "dd.MM.yyyy") Then _okno_.Label1.Text = "POMYLONO DATE !!!" : _okno_.ShowDialog()
                TextBox5.Focus() : e.SuppressKeyPress = True
            Else
                ' An unparsable date keeps focus here with the caret at the start. Exit Sub skips
                ' the remaining key checks, and the key is not suppressed.
                TextBox3.SelectionStart = 0
                TextBox3.SelectionLength = 0
                Exit Sub
            End If
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then
            ' Up leaves the date field only in "edycja" mode. In every other mode the key is
            ' swallowed and focus stays here.
            If tryb = "edycja" Then TextBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same navigation pattern as above, except that Escape in "dopisanie" mode also sends focus
    ''' back to the grid after removing the row.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox6.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox3.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox7.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox5.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox11.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox6.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub
    Private Sub TextBox11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then TextBox12.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox7.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        ' From TextBox12 on, the next box gets the caret at position 0 with nothing selected, so
        ' typing does not replace its existing text.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then _
            TextBox13.Focus() : TextBox13.SelectionStart = 0 : TextBox13.SelectionLength = 0 : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox11.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub

    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then _
            TextBox14.Focus() : TextBox14.SelectionStart = 0 : TextBox14.SelectionLength = 0 : e.SuppressKeyPress = True
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox12.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub TextBox14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyDown
        ' Enter, Tab and Down share one block here, so the lookup below runs before focus leaves
        ' TextBox14.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' A code typed in TextBox14 fills TextBox15 through glowna.kody_pocztowe only while
            ' TextBox15 is still empty, so text already there is never overwritten. An empty
            ' TextBox14 skips the lookup.
            If Len(TextBox14.Text) > 0 And Len(TextBox15.Text) = 0 Then TextBox15.Text = glowna.kody_pocztowe(TextBox14.Text)
            TextBox15.Focus() : TextBox15.SelectionStart = 0 : TextBox15.SelectionLength = 0 : e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox13.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus() : DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

End Class
