' Saves the two vehicle tabs to the pojazd1 and pojazd2 tables and runs the form's toolbar: back
' or close, edit, add and delete, across the four tabs of TabControl1. All database work goes
' through the shared glowna.myCommand, so each step sets CommandText and clears Parameters before
' and after use. Saving is an upsert keyed on the registration text box: a count query chooses
' update or insert, and an insert takes lp as the table's largest lp plus one. Adding a row uses a
' per-tab counter minus one as the new row's index, so each counter must stay equal to its grid's
' row count; deleting lowers the same counter. The tryb field is set to "edycja" on edit and
' "dopisanie" on add, and both save methods reset it to "".
Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so these counters are Object. They track the row counts of
    ''' DataGridView1, DataGridView2 and DataGridView3, and the add and delete handlers below raise
    ''' or lower them by one.
    ''' </summary>
    Dim ile_kierowcow
    Dim ile_pojazdow1
    Dim ile_pojazdow2

    ''' <summary>
    ''' Buttons 1 to 4 are handled below as back or close, edit, add and delete. Button 5 is also
    ''' reached from F5 in RichTextBox1, and buttons 5 and 6 get their "F9-Druk" and "F12-Historia"
    ''' captions back when the text box is hidden.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Writes the pojazd1 tab's text boxes to the database and copies them into the current row of
    ''' DataGridView2. It returns no value, and it needs a current row in DataGridView2 because
    ''' every path ends by writing into that row.
    ''' </summary>
    Function zapisz_pojazd1()
        ' A row with all six data fields empty is not saved. The status box TextBox37 is left out
        ' of this test, so a row holding only a status is skipped.
        If Len(TextBox31.Text) = 0 And Len(TextBox32.Text) = 0 And Len(TextBox33.Text) = 0 And Len(TextBox34.Text) = 0 And Len(TextBox35.Text) = 0 And Len(TextBox36.Text) = 0 Then
            Exit Function
        End If

        ' Status is kept to one of A, N or S. Any other value, including an empty box, is replaced
        ' with "A" before it is stored.
        If TextBox37.Text = "A" Or TextBox37.Text = "N" Or TextBox37.Text = "S" Then
        Else
            TextBox37.Text = "A"
        End If

        tryb = ""
        Dim nr As String = ""
        glowna.sql = "select count(*) from pojazd1 where nr_rej1=@nr_rej ;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox31.Text)
        ' The count of rows with this registration number decides the branch. Zero means insert,
        ' and any other value means update.
        Dim result As Integer = glowna.myCommand.ExecuteScalar
        glowna.myCommand.Parameters.Clear()

        If result <> 0 Then
            ' The update never changes lp or nr_rej1, so the lp already stored in the grid's lp2
            ' cell stays valid for later deletes.
            glowna.sql = "update pojazd1 " _
           & "set vin=@vin, waznosc_oc=@waznosc_oc, przeglad=@przeglad, rodzaj_naczepy=@rodzaj_naczepy, euro=@euro, status=@status " _
           & "where nr_rej1=@nr_rej ;"

            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@vin", TextBox32.Text)
            glowna.myCommand.Parameters.AddWithValue("@waznosc_oc", TextBox33.Text)
            glowna.myCommand.Parameters.AddWithValue("@przeglad", TextBox34.Text)
            glowna.myCommand.Parameters.AddWithValue("@rodzaj_naczepy", TextBox35.Text)
            glowna.myCommand.Parameters.AddWithValue("@euro", TextBox36.Text)
            glowna.myCommand.Parameters.AddWithValue("@status", TextBox37.Text)
            glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox31.Text)
            glowna.myCommand.ExecuteScalar()
            glowna.myCommand.Parameters.Clear()
        Else
            ' For an empty table, max returns NULL, and Convert.ToString turns that into "", which
            ' the next line replaces with "1". With lp values 3 and 7 present, nr becomes "8".
            glowna.sql = "select max(lp+1) from pojazd1;"
            glowna.myCommand.CommandText = glowna.sql
            nr = Convert.ToString(glowna.myCommand.ExecuteScalar())
            If Len(nr) = 0 Then nr = "1"

            glowna.sql = "insert into pojazd1 (lp,nr_rej1,vin,waznosc_oc,przeglad,rodzaj_naczepy,euro,status) values " _
            & "(@lp,@nr_rej,@vin,@waznosc_oc,@przeglad,@rodzaj_naczepy,@euro,@status );"

            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@lp", nr)
            glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox31.Text)
            glowna.myCommand.Parameters.AddWithValue("@vin", TextBox32.Text)
            glowna.myCommand.Parameters.AddWithValue("@waznosc_oc", TextBox33.Text)
            glowna.myCommand.Parameters.AddWithValue("@przeglad", TextBox34.Text)
            glowna.myCommand.Parameters.AddWithValue("@rodzaj_naczepy", TextBox35.Text)
            glowna.myCommand.Parameters.AddWithValue("@euro", TextBox36.Text)
            glowna.myCommand.Parameters.AddWithValue("@status", TextBox37.Text)
            glowna.myCommand.ExecuteScalar()
            glowna.myCommand.Parameters.Clear()
            ' The new lp goes into the grid's lp2 cell, because the delete handler finds the
            ' database row by that cell.
            DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells("lp2").Value = nr
        End If
        ' Cells 0 to 6 mirror the seven text boxes in order on both branches, so the grid shows
        ' what was saved without a reload.
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(0).Value = TextBox31.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(1).Value = TextBox32.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(2).Value = TextBox33.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(3).Value = TextBox34.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(4).Value = TextBox35.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(5).Value = TextBox36.Text
        DataGridView2.Rows.Item(DataGridView2.CurrentRow.Index).Cells(6).Value = TextBox37.Text

    End Function

    ''' <summary>
    ''' Does the same job as zapisz_pojazd1 for the pojazd2 tab and DataGridView3. This table has
    ''' five data columns, no euro column, and its status box is TextBox46.
    ''' </summary>
    Function zapisz_pojazd2()
        ' Only the five data fields are tested. The status box TextBox46 does not count toward a
        ' non-empty row.
        If Len(TextBox41.Text) = 0 And Len(TextBox42.Text) = 0 And Len(TextBox43.Text) = 0 And Len(TextBox44.Text) = 0 And Len(TextBox45.Text) = 0 Then
            Exit Function
        End If

        ' Any value other than A, N or S, including empty, is stored as "A".
        If TextBox46.Text = "A" Or TextBox46.Text = "N" Or TextBox46.Text = "S" Then
        Else
            TextBox46.Text = "A"
        End If

        tryb = ""
        Dim nr As String = ""
        glowna.sql = "select count(*) from pojazd2 where nr_rej2=@nr_rej ;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox41.Text)
        Dim result As Integer = glowna.myCommand.ExecuteScalar
        glowna.myCommand.Parameters.Clear()
        If result <> 0 Then
            glowna.sql = "update pojazd2 " _
           & "set vin2=@vin2, waznosc_oc2=@waznosc_oc2, przeglad2=@przeglad2, rodzaj_naczepy2=@rodzaj_naczepy2, status=@status " _
           & "where nr_rej2=@nr_rej ;"

            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@vin2", TextBox42.Text)
            glowna.myCommand.Parameters.AddWithValue("@waznosc_oc2", TextBox43.Text)
            glowna.myCommand.Parameters.AddWithValue("@przeglad2", TextBox44.Text)
            glowna.myCommand.Parameters.AddWithValue("@rodzaj_naczepy2", TextBox45.Text)
            glowna.myCommand.Parameters.AddWithValue("@status", TextBox46.Text)
            glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox41.Text)
            glowna.myCommand.ExecuteScalar()
            glowna.myCommand.Parameters.Clear()
        Else

            ' An empty table gives "", which becomes lp "1". Otherwise lp is the largest existing
            ' lp plus one.
            glowna.sql = "select max(lp+1) from pojazd2;"
            glowna.myCommand.CommandText = glowna.sql
            nr = Convert.ToString(glowna.myCommand.ExecuteScalar())
            If Len(nr) = 0 Then nr = "1"

            glowna.sql = "insert into pojazd2 (lp,nr_rej2,vin2,waznosc_oc2,przeglad2,rodzaj_naczepy2,status) values " _
            & "(@lp,@nr_rej,@vin2,@waznosc_oc2,@przeglad2,@rodzaj_naczepy2,@status );"

            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@lp", nr)
            glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox41.Text)
            glowna.myCommand.Parameters.AddWithValue("@vin2", TextBox42.Text)
            glowna.myCommand.Parameters.AddWithValue("@waznosc_oc2", TextBox43.Text)
            glowna.myCommand.Parameters.AddWithValue("@przeglad2", TextBox44.Text)
            glowna.myCommand.Parameters.AddWithValue("@rodzaj_naczepy2", TextBox45.Text)
            glowna.myCommand.Parameters.AddWithValue("@status", TextBox46.Text)
            glowna.myCommand.ExecuteScalar()
            glowna.myCommand.Parameters.Clear()
            ' The lp3 cell is the key the delete handler uses for pojazd2 rows.
            DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells("lp3").Value = nr

        End If
        ' Cells 0 to 5 mirror the six text boxes in order.
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(0).Value = TextBox41.Text
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(1).Value = TextBox42.Text
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(2).Value = TextBox43.Text
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(3).Value = TextBox44.Text
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(4).Value = TextBox45.Text
        DataGridView3.Rows.Item(DataGridView3.CurrentRow.Index).Cells(5).Value = TextBox46.Text


    End Function

    ''' <summary>
    ''' KeyData includes modifier keys, so only a bare Escape or a bare F5 matches. For example,
    ''' Shift+Escape does nothing here.
    ''' </summary>
    Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        If e.KeyData = Keys.Escape Then
            ToolStripButton1_Click(sender, e)
        End If

        If e.KeyData = Keys.F5 Then
            ToolStripButton5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Has two roles. While RichTextBox1 is visible, the button hides it, shows every toolbar item
    ''' again and returns focus to the grid of the current tab. Otherwise it closes the form.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If RichTextBox1.Visible = True Then
            RichTextBox1.Visible = False
            ToolStripButton1.Visible = True
            ToolStripSeparator1.Visible = True
            ToolStripButton2.Visible = True
            ToolStripSeparator2.Visible = True
            ToolStripButton3.Visible = True
            ToolStripSeparator3.Visible = True
            ToolStripButton4.Visible = True
            ToolStripSeparator4.Visible = True
            ToolStripButton5.Visible = True
            ToolStripSeparator5.Visible = True
            ToolStripButton6.Visible = True

            ' Puts back the default captions of buttons 5 and 6 each time the text box is hidden.
            ToolStripButton5.Text = "F9-Druk"
            ToolStripButton6.Text = "F12-Historia"

            ' Tab index maps to grid as follows: 0 to DataGridView4, 1 to DataGridView1, 2 to
            ' DataGridView2 and 3 to DataGridView3. The edit, add and delete handlers use the same
            ' mapping.
            If TabControl1.SelectedIndex = 0 Then
                DataGridView4.Focus()
            End If
            If TabControl1.SelectedIndex = 1 Then
                DataGridView1.Focus()
            End If

            If TabControl1.SelectedIndex = 2 Then
                DataGridView2.Focus()
            End If

            If TabControl1.SelectedIndex = 3 Then
                DataGridView3.Focus()
            End If

        Else
            Close()
        End If
    End Sub


    ''' <summary>
    ''' Edit mode starts only when the current tab's grid has rows. On the vehicle tabs, focus goes
    ''' to the field after the registration number (TextBox32 or TextBox42), because the
    ''' registration number is the lookup key that the save methods match on.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If TabControl1.SelectedIndex = 0 Then
            If DataGridView4.RowCount > 0 Then
                wlacz()
                ComboBox61.Select()
                tryb = "edycja"
            End If
        End If
        If TabControl1.SelectedIndex = 1 Then
            If DataGridView1.RowCount > 0 Then
                wlacz()
                TextBox1.Select()
                tryb = "edycja"
            End If
        End If
        If TabControl1.SelectedIndex = 2 Then
            If DataGridView2.RowCount > 0 Then
                wlacz()
                TextBox32.Select()
                tryb = "edycja"
            End If
        End If
        If TabControl1.SelectedIndex = 3 Then
            If DataGridView3.RowCount > 0 Then
                wlacz()
                TextBox42.Select()
                tryb = "edycja"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a blank row to the current tab's grid and makes it current, scrolled into view and
    ''' selected. Example: with 3 rows and a counter of 3, the counter becomes 4 and Rows.Add
    ''' appends index 3, which is the row counter minus 1 selects.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If TabControl1.SelectedIndex = 0 Then
            ile_zestawow = ile_zestawow + 1
            DataGridView4.Rows.Add()
            DataGridView4.CurrentCell = DataGridView4.Rows(ile_zestawow - 1).Cells(0)
            DataGridView4.FirstDisplayedScrollingRowIndex = ile_zestawow - 1
            DataGridView4.Rows(ile_zestawow - 1).Selected = True
            czysc()
            wlacz()
            ComboBox61.Select()
        End If
        If TabControl1.SelectedIndex = 1 Then
            ile_kierowcow = ile_kierowcow + 1
            DataGridView1.Rows.Add()
            DataGridView1.CurrentCell = DataGridView1.Rows(ile_kierowcow - 1).Cells(0)
            DataGridView1.FirstDisplayedScrollingRowIndex = ile_kierowcow - 1
            DataGridView1.Rows(ile_kierowcow - 1).Selected = True
            czysc()
            wlacz()
            TextBox1.Select()
        End If
        If TabControl1.SelectedIndex = 2 Then
            ile_pojazdow1 = ile_pojazdow1 + 1
            DataGridView2.Rows.Add()
            DataGridView2.CurrentCell = DataGridView2.Rows(ile_pojazdow1 - 1).Cells(0)
            DataGridView2.FirstDisplayedScrollingRowIndex = ile_pojazdow1 - 1
            DataGridView2.Rows(ile_pojazdow1 - 1).Selected = True
            czysc()
            wlacz()
            ' New pojazd1 rows start with status "A", the same default the save method falls back
            ' to.
            TextBox37.Text = "A"
            ' The registration box is enabled explicitly only when adding, so a new vehicle can be
            ' given its key.
            TextBox31.Enabled = True
            TextBox31.Select()
        End If
        If TabControl1.SelectedIndex = 3 Then
            ile_pojazdow2 = ile_pojazdow2 + 1
            DataGridView3.Rows.Add()
            DataGridView3.CurrentCell = DataGridView3.Rows(ile_pojazdow2 - 1).Cells(0)
            DataGridView3.FirstDisplayedScrollingRowIndex = ile_pojazdow2 - 1
            DataGridView3.Rows(ile_pojazdow2 - 1).Selected = True
            czysc()
            wlacz()
            TextBox41.Enabled = True
            TextBox41.Select()
        End If
        ' tryb is set to "dopisanie" whatever the tab index is, even when none of the four
        ' branches ran.
        tryb = "dopisanie"
    End Sub

    ''' <summary>
    ''' Deletes the current row of the current tab after a confirmation dialog. The database row is
    ''' removed by its lp value taken from the grid's hidden key cell, and then the grid row is
    ''' removed and the tab's counter is lowered.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If TabControl1.SelectedIndex = 0 Then
            If DataGridView4.RowCount > 0 Then
                ' The dialog is prepared with tn set to "N" and a tab-specific question. The row
                ' is deleted only when taknie reads "T" after the modal ShowDialog returns.
                _oknotn_.tn = "N"
                _oknotn_.Label1.Text = "Czy chcesz wykasować zestaw ?"
                _oknotn_.ShowDialog()

                If _oknotn_.taknie = "T" Then
                    ' "limit 1" caps the delete at one row even if several rows share the lp. An
                    ' empty lp4 cell is passed as "" through Convert.ToString.
                    glowna.sql = "delete from flota where lp=@lp limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@lp", Convert.ToString(Me.DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("lp4").Value))
                    glowna.myCommand.ExecuteNonQuery()
                    glowna.myCommand.Parameters.Clear()
                    ' Removing CurrentRow and decrementing ile_zestawow together keep the counter
                    ' equal to the row count that the add handler relies on. czysc runs once the
                    ' last row is gone.
                    If DataGridView4.RowCount > 0 Then
                        DataGridView4.Rows.Remove(DataGridView4.CurrentRow)
                        ile_zestawow = ile_zestawow - 1
                        If DataGridView4.RowCount = 0 Then czysc()
                    Else
                        czysc()
                    End If
                End If
            End If
        End If
        If TabControl1.SelectedIndex = 1 Then
            If DataGridView1.RowCount > 0 Then
                _oknotn_.tn = "N"
                _oknotn_.Label1.Text = "Czy chcesz wykasować kierowce ?"
                _oknotn_.ShowDialog()

                If _oknotn_.taknie = "T" Then
                    ' Drivers are keyed by the lpp cell instead of a cell named like the other
                    ' tabs' keys.
                    glowna.sql = "delete from kierowcy where lp=@lp limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@lp", Convert.ToString(Me.DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("lpp").Value))
                    glowna.myCommand.ExecuteNonQuery()
                    glowna.myCommand.Parameters.Clear()
                    ' Keeps ile_kierowcow in step with DataGridView1 after the removal, and calls
                    ' czysc when the grid is left empty.
                    If DataGridView1.RowCount > 0 Then
                        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
                        ile_kierowcow = ile_kierowcow - 1
                        If DataGridView1.RowCount = 0 Then czysc()
                    Else
                        czysc()
                    End If
                End If
            End If
        End If
        If TabControl1.SelectedIndex = 2 Then
            If DataGridView2.RowCount > 0 Then
                _oknotn_.tn = "N"
                _oknotn_.Label1.Text = "Czy chcesz wykasować pojazd ?"
                _oknotn_.ShowDialog()

                If _oknotn_.taknie = "T" Then
                    ' Uses the lp2 value that zapisz_pojazd1 wrote when the vehicle was first
                    ' inserted.
                    glowna.sql = "delete from pojazd1 where lp=@lp limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@lp", Convert.ToString(Me.DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("lp2").Value))
                    glowna.myCommand.ExecuteNonQuery()
                    glowna.myCommand.Parameters.Clear()
                    ' Keeps ile_pojazdow1 equal to DataGridView2's row count, so the next add
                    ' still selects the right row.
                    If DataGridView2.RowCount > 0 Then
                        DataGridView2.Rows.Remove(DataGridView2.CurrentRow)
                        ile_pojazdow1 = ile_pojazdow1 - 1
                        If DataGridView2.RowCount = 0 Then czysc()
                    Else
                        czysc()
                    End If
                End If
            End If
        End If
        If TabControl1.SelectedIndex = 3 Then
            If DataGridView3.RowCount > 0 Then
                _oknotn_.tn = "N"
                _oknotn_.Label1.Text = "Czy chcesz wykasować pojazd ?"
                _oknotn_.ShowDialog()

                If _oknotn_.taknie = "T" Then
                    ' Uses the lp3 value that zapisz_pojazd2 wrote when the vehicle was first
                    ' inserted.
                    glowna.sql = "delete from pojazd2 where lp=@lp limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@lp", Convert.ToString(Me.DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells("lp3").Value))
                    glowna.myCommand.ExecuteNonQuery()
                    glowna.myCommand.Parameters.Clear()
                    ' Keeps ile_pojazdow2 equal to DataGridView3's row count after the removal,
                    ' and calls czysc when the grid is left empty.
                    If DataGridView3.RowCount > 0 Then
                        DataGridView3.Rows.Remove(DataGridView3.CurrentRow)
                        ile_pojazdow2 = ile_pojazdow2 - 1
                        If DataGridView3.RowCount = 0 Then czysc()
                    Else
                        czysc()
                    End If
                End If
            End If
        End If
    End Sub
End Class
