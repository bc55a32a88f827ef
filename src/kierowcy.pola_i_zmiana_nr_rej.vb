' Keeps the edit fields of the kierowcy form in step with four grids, switches those fields
' between read-only and editable, and changes a vehicle registration number from the keyboard.
' Selecting a row in DataGridView2 or DataGridView3 first calls wylacz, then copies the row's
' cells into the matching text boxes. wylacz locks the fields and, on the grid of the current tab,
' drops a trailing row that was added but never saved. The grid KeyDown handlers turn keys into
' toolbar button clicks. Alt+F4 on the two vehicle grids renames a registration: the old pojazd
' row is copied under the new number, the old row gets status N, and flota and DataGridView4 are
' pointed at the new number. All SQL runs through the shared command on glowna, with each text
' value passed through sqlTekst.
Imports MySql.Data.MySqlClient

Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

#Region "DataGridView2SelectionChanged"
    ''' <summary>
    ''' Runs wylacz before reading CurrentRow because wylacz may remove an unsaved row from a grid,
    ''' which can change or clear the current row. TextBox31 to TextBox37 then take cells 0 to 6 of
    ''' whichever row is current afterwards. When no row is current, the fields keep what they held.
    ''' </summary>
    Private Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        wylacz()
        If DataGridView2.CurrentRow IsNot Nothing Then
            ' Cell 0 holds the registration number that the Alt+F4 rename reads as the old value.
            ' wlacz never enables TextBox31, so this field is not typed over by hand.
            TextBox31.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value
            TextBox32.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(1).Value
            TextBox33.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(2).Value
            TextBox34.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(3).Value
            TextBox35.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(4).Value
            TextBox36.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(5).Value
            TextBox37.Text = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(6).Value

        End If
    End Sub
#End Region

#Region "DataGridView3SelectionChanged"
    ''' <summary>
    ''' Same pattern as DataGridView2 with six columns: cells 0 to 5 go to TextBox41 to TextBox46,
    ''' after wylacz has had the chance to drop an unsaved added row.
    ''' </summary>
    Private Sub DataGridView3_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView3.SelectionChanged
        wylacz()
        If DataGridView3.CurrentRow IsNot Nothing Then
            TextBox41.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value
            TextBox42.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(1).Value
            TextBox43.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(2).Value
            TextBox44.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(3).Value
            TextBox45.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(4).Value
            TextBox46.Text = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(5).Value

        End If
    End Sub
#End Region

#Region "czysc"
    ''' <summary>
    ''' Empties every edit field on the tabs, including the ones wlacz never enables. It returns 0
    ''' unconditionally, so callers gain nothing from the result.
    ''' </summary>
    Public Function czysc()
        TextBox1.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox5A.Clear()
        TextBox6.Clear()
        TextBox8.Clear()
        TextBox8A.Clear()
        TextBox31.Clear()
        TextBox32.Clear()
        TextBox33.Clear()
        TextBox34.Clear()
        TextBox35.Clear()
        TextBox36.Clear()
        TextBox37.Clear()
        TextBox41.Clear()
        TextBox42.Clear()
        TextBox43.Clear()
        TextBox44.Clear()
        TextBox45.Clear()
        TextBox46.Clear()

        ComboBox61.Text = ""
        ' Setting Text alone would leave the old choices in the drop-down. Clearing Items empties
        ' the list too, so the combo box offers no choices until items are added again.
        ComboBox61.Items.Clear()
        TextBox62.Clear()
        TextBox63.Clear()
        TextBox64.Clear()
        TextBox65.Clear()
        TextBox66.Clear()
        TextBox67.Clear()
        TextBox68.Clear()
        TextBox69.Clear()
        TextBox70.Clear()
        TextBox71.Clear()
        TextBox72.Clear()
        TextBox73.Clear()
        TextBox74.Clear()
        TextBox75.Clear()
        TextBox76.Clear()
        TextBox77.Clear()
        TextBox78.Clear()

        Return 0
    End Function
#End Region

#Region "wylacz"
    ''' <summary>
    ''' Locks every edit field, then handles the grid of the current tab (0: DataGridView4, 1:
    ''' DataGridView1, 2: DataGridView2, 3: DataGridView3). In add mode it discards a trailing
    ''' unsaved row and lowers that grid's counter; otherwise it moves focus back to the grid. The
    ''' SelectionChanged handlers call it first, so picking another row in the middle of adding
    ''' cancels the addition.
    ''' </summary>
    Public Function wylacz()
        TextBox1.Enabled = False
        TextBox4.Enabled = False
        TextBox5.Enabled = False
        TextBox5A.Enabled = False
        TextBox6.Enabled = False
        TextBox8.Enabled = False
        TextBox8A.Enabled = False
        TextBox31.Enabled = False
        TextBox32.Enabled = False
        TextBox33.Enabled = False
        TextBox34.Enabled = False
        TextBox35.Enabled = False
        TextBox36.Enabled = False
        TextBox37.Enabled = False
        TextBox41.Enabled = False
        TextBox42.Enabled = False
        TextBox43.Enabled = False
        TextBox44.Enabled = False
        TextBox45.Enabled = False
        TextBox46.Enabled = False
        ComboBox61.Enabled = False
        TextBox62.Enabled = False
        TextBox63.Enabled = False
        TextBox64.Enabled = False
        TextBox65.Enabled = False
        TextBox66.Enabled = False
        TextBox67.Enabled = False
        TextBox68.Enabled = False
        TextBox69.Enabled = False
        TextBox70.Enabled = False
        TextBox71.Enabled = False
        TextBox72.Enabled = False
        TextBox73.Enabled = False
        TextBox74.Enabled = False
        TextBox75.Enabled = False
        TextBox76.Enabled = False
        TextBox77.Enabled = False
        TextBox78.Enabled = False

        If TabControl1.SelectedIndex = 0 Then
            If tryb = "dopisanie" Then
                If DataGridView4.RowCount > 0 Then
                    ' The added row is the last one; a first cell that is empty or Nothing marks
                    ' it as never saved. Leaving add mode, also by selecting another row, removes it.
                    If DataGridView4.Rows(DataGridView4.RowCount - 1).Cells(0).Value = "" Then
                        ' The first row is selected only when the removed row was the current one;
                        ' a row the user selected meanwhile stays current. tryb is cleared before
                        ' the row goes, as removing it runs SelectionChanged and so wylacz again.
                        Dim biezacy As Boolean = DataGridView4.CurrentRow Is DataGridView4.Rows(DataGridView4.RowCount - 1)
                        tryb = ""
                        DataGridView4.Rows.RemoveAt(DataGridView4.RowCount - 1)
                        ' Keeps ile_zestawow in step with the grid, which now has one row fewer.
                        ile_zestawow = ile_zestawow - 1
                        ' Example: with five saved rows and the new sixth row current, the sixth
                        ' is removed and row 0 becomes current. If the user had clicked row 2
                        ' meanwhile, row 2 stays selected and nothing is reset.
                        If DataGridView4.RowCount > 0 And biezacy Then
                            DataGridView4.CurrentCell = DataGridView4.Rows(0).Cells(0)
                            DataGridView4.FirstDisplayedScrollingRowIndex = 0
                            ' Called directly so the edit fields show row 0 now that the added row
                            ' is gone.
                            DataGridView4_SelectionChanged(Nothing, Nothing)
                        End If
                    End If
                End If
            Else
                ' Outside add mode the grid regains focus, so its KeyDown shortcuts answer again
                ' straight away.
                DataGridView4.Focus()
            End If
        End If

        ' Tab 1 repeats the tab 0 steps on DataGridView1, lowering ile_kierowcow.
        If TabControl1.SelectedIndex = 1 Then
            If tryb = "dopisanie" Then
                If DataGridView1.RowCount > 0 Then
                    If DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Value = "" Then
                        Dim biezacy As Boolean = DataGridView1.CurrentRow Is DataGridView1.Rows(DataGridView1.RowCount - 1)
                        tryb = ""
                        DataGridView1.Rows.RemoveAt(DataGridView1.RowCount - 1)
                        ile_kierowcow = ile_kierowcow - 1
                        If DataGridView1.RowCount > 0 And biezacy Then
                            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                            DataGridView1.FirstDisplayedScrollingRowIndex = 0
                            DataGridView1_SelectionChanged(Nothing, Nothing)
                        End If
                    End If
                End If
            Else
                DataGridView1.Focus()
            End If
        End If

        ' Tab 2 repeats them on DataGridView2 with ile_pojazdow1.
        If TabControl1.SelectedIndex = 2 Then
            If tryb = "dopisanie" Then
                If DataGridView2.RowCount > 0 Then
                    If DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0).Value = "" Then
                        Dim biezacy As Boolean = DataGridView2.CurrentRow Is DataGridView2.Rows(DataGridView2.RowCount - 1)
                        tryb = ""
                        DataGridView2.Rows.RemoveAt(DataGridView2.RowCount - 1)
                        ile_pojazdow1 = ile_pojazdow1 - 1
                        If DataGridView2.RowCount > 0 And biezacy Then
                            DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(0)
                            DataGridView2.FirstDisplayedScrollingRowIndex = 0
                            DataGridView2_SelectionChanged(Nothing, Nothing)
                        End If
                    End If
                End If
            Else
                DataGridView2.Focus()
            End If
        End If
        ' Tab 3 repeats them on DataGridView3 with ile_pojazdow2.
        If TabControl1.SelectedIndex = 3 Then
            If tryb = "dopisanie" Then
                If DataGridView3.RowCount > 0 Then
                    If DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0).Value = "" Then
                        Dim biezacy As Boolean = DataGridView3.CurrentRow Is DataGridView3.Rows(DataGridView3.RowCount - 1)
                        tryb = ""
                        DataGridView3.Rows.RemoveAt(DataGridView3.RowCount - 1)
                        ile_pojazdow2 = ile_pojazdow2 - 1
                        If DataGridView3.RowCount > 0 And biezacy Then
                            DataGridView3.CurrentCell = DataGridView3.Rows(0).Cells(0)
                            DataGridView3.FirstDisplayedScrollingRowIndex = 0
                            DataGridView3_SelectionChanged(Nothing, Nothing)
                        End If
                    End If
                End If
            Else
                DataGridView3.Focus()
            End If
        End If

        Return 0
    End Function
#End Region

#Region "wlacz"
    ''' <summary>
    ''' Unlocks fields for editing, but not all that wylacz locks. TextBox31, TextBox41 (cell 0 of
    ''' the vehicle grids) and TextBox64 to TextBox78 stay disabled, so the registration number
    ''' cannot be typed over in these fields. Returns 0 unconditionally.
    ''' </summary>
    Public Function wlacz()
        TextBox1.Enabled = True
        TextBox4.Enabled = True
        TextBox5.Enabled = True
        TextBox5A.Enabled = True
        TextBox6.Enabled = True
        TextBox8.Enabled = True
        TextBox8A.Enabled = True
        TextBox32.Enabled = True
        TextBox33.Enabled = True
        TextBox34.Enabled = True
        TextBox35.Enabled = True
        TextBox36.Enabled = True
        TextBox37.Enabled = True
        TextBox42.Enabled = True
        TextBox43.Enabled = True
        TextBox44.Enabled = True
        TextBox45.Enabled = True
        TextBox46.Enabled = True
        ComboBox61.Enabled = True
        TextBox62.Enabled = True
        TextBox63.Enabled = True
        Return 0
    End Function
#End Region

#Region "sqlTekst"
    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal: Nothing becomes an empty string, and
    ''' MySqlHelper.EscapeString backslash-escapes quotes and backslashes, so it's becomes it\'s.
    ''' Each value built into the statements below passes through it.
    ''' </summary>
    Private Function sqlTekst(ByVal tekst As String) As String
        Return MySqlHelper.EscapeString(If(tekst, ""))
    End Function
#End Region

#Region "DataGridView1KeyDown"
    ''' <summary>
    ''' Keyboard shortcuts that reuse the toolbar handlers: Escape, F4, F5, F8, F9 and F12 trigger
    ''' ToolStripButton1 to ToolStripButton6 in that order. KeyData includes modifier flags, so each
    ''' test matches only the bare key; Shift+F5, for example, does nothing.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyData = Keys.Escape Then
            ToolStripButton1_Click(sender, e)
        End If


        If e.KeyData = Keys.F4 Then

            ToolStripButton2_Click(sender, e)
        End If
        If e.KeyData = Keys.F5 Then
            ToolStripButton3_Click(sender, e)
        End If
        If e.KeyData = Keys.F8 Then
            ToolStripButton4_Click(sender, e)
        End If
        If e.KeyData = Keys.F9 Then
            ToolStripButton5_Click(sender, e)
        End If
        If e.KeyData = Keys.F12 Then
            ToolStripButton6_Click(sender, e)
        End If
    End Sub
#End Region

#Region "DataGridView2KeyDown"
    ''' <summary>
    ''' Same shortcuts as DataGridView1, plus Alt+F4, which renames the registration number of the
    ''' current row.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown

        If e.KeyData = Keys.Escape Then
            ToolStripButton1_Click(sender, e)
        End If

        ' Matches plain F4 only. With Alt held, KeyData also carries the Alt flag, so this test
        ' fails and the Alt+F4 branch below runs instead.
        If e.KeyData = Keys.F4 Then
            ToolStripButton2_Click(sender, e)
        End If

        ' Comparison binds tighter than And, so this reads e.Alt And (e.KeyCode = Keys.F4).
        If e.Alt And e.KeyCode = Keys.F4 Then
            _oknotbox_.Label1.Text = "Podaj nowy nr rej "
            _oknotbox_.ShowDialog()
            ' Marks the key as handled and keeps it from being passed on, so the stroke is not
            ' processed any further.
            e.SuppressKeyPress = True
            Dim nr_rej1 As String = _oknotbox_.TextBox1.Text
            ' An empty answer ends the rename with nothing changed.
            If Len(nr_rej1) > 0 Then
                ' tn is preset to N before the confirmation opens. Only a taknie of T afterwards
                ' goes on to change the data.
                _oknotn_.tn = "N"
                ' Read before the confirmation so the question can show both numbers, e.g. Zmienić
                ' ABC123 na XYZ789 ?
                Dim stary_nr_rej1 As String = DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value
                _oknotn_.Label1.Text = "Zmienić " & stary_nr_rej1 & " na " & nr_rej1 & " ?"
                _oknotn_.ShowDialog()
                If _oknotn_.taknie = "T" Then

                    Dim lp As String
                    ' The old vehicle row is not edited in place. Its details are read here and
                    ' copied into a new row under the new number, and the old row is then given
                    ' status N.
                    glowna.sql = "select * from pojazd1 where nr_rej1='" & sqlTekst(stary_nr_rej1) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myReader = glowna.myCommand.ExecuteReader

                    Dim vin1 As String

                    Dim waznosc_oc1 As String

                    Dim przeglad1 As String

                    Dim rodzaj_naczepy1 As String

                    Dim euro1 As String


                    ' With limit 1 the loop runs at most once, leaving the details of the single
                    ' matching row in the locals.
                    Do While glowna.myReader.Read()
                        vin1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin")))
                        waznosc_oc1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc")))
                        przeglad1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad")))
                        rodzaj_naczepy1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy")))
                        euro1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("euro")))
                    Loop
                    ' The reader must be closed before the shared command runs anything else, as
                    ' the MySQL connector allows one open reader per connection.
                    glowna.myReader.Close()

                    ' The next lp is one above the current maximum, e.g. 8 when the highest lp is
                    ' 7. On an empty table MAX returns NULL, Convert.ToString turns the DBNull
                    ' into an empty string, and the check below starts numbering at 1.
                    glowna.sql = "select max(lp+1) from pojazd1;"
                    glowna.myCommand.CommandText = glowna.sql
                    lp = Convert.ToString(glowna.myCommand.ExecuteScalar)

                    If Len(lp) = 0 Then
                        lp = "1"
                    End If


                    ' The new row carries the new number, the copied details and status A. The
                    ' number and other text pass through glowna.format_utf before escaping; vin
                    ' goes only through sqlTekst.
                    glowna.sql = "insert into pojazd1 (lp,nr_rej1,vin,waznosc_oc,przeglad,rodzaj_naczepy,euro,status) values " & "('" + sqlTekst(lp) + "','" + sqlTekst(glowna.format_utf(nr_rej1)) + "','" + sqlTekst(vin1) + "','" + sqlTekst(glowna.format_utf(waznosc_oc1)) + "','" + sqlTekst(glowna.format_utf(przeglad1)) + "','" + sqlTekst(glowna.format_utf(rodzaj_naczepy1)) + "','" + sqlTekst(glowna.format_utf(euro1)) + "','A' );"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()
                    ' Runs after the insert and matches on the old number, so the new row is
                    ' untouched. limit 1 changes only one old row if several share the number.
                    glowna.sql = "update pojazd1 set status='N' where nr_rej1='" & sqlTekst(stary_nr_rej1) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()


                    ' Only the first flota row using the old number is repointed, in line with the
                    ' limit 1 update above.
                    glowna.sql = "update flota set nr_rej1='" & sqlTekst(nr_rej1) & "' where nr_rej1='" & sqlTekst(stary_nr_rej1) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()

                    Dim row As DataGridViewRow
                    Dim index As Integer
                    index = 0
                    ' Mirrors the flota update in DataGridView4 without reloading it. Column 1
                    ' holds nr_rej1 there, and only the first matching row changes. index advances
                    ' in step with the loop, so row itself is never read.
                    For Each row In DataGridView4.Rows
                        If DataGridView4.Rows(index).Cells(1).Value.ToString = stary_nr_rej1 Then
                            DataGridView4.Rows(index).Cells(1).Value = nr_rej1
                            Exit For
                        End If
                        index = index + 1
                    Next
                    ' Runs once the database and DataGridView4 both already hold the new number.
                    wstaw_nr_rej1(sender, e)
                End If
            End If
        End If

        ' The remaining shortcuts work as on DataGridView1.
        If e.KeyData = Keys.F5 Then
            ToolStripButton3_Click(sender, e)
        End If
        If e.KeyData = Keys.F8 Then
            ToolStripButton4_Click(sender, e)
        End If
        If e.KeyData = Keys.F9 Then
            ToolStripButton5_Click(sender, e)
        End If
        If e.KeyData = Keys.F12 Then
            ToolStripButton6_Click(sender, e)
        End If
    End Sub
#End Region

#Region "DataGridView3KeyDown"
    ''' <summary>
    ''' Same shortcuts as DataGridView2. Its Alt+F4 rename works on pojazd2, whose columns carry a 2
    ''' suffix and which has no euro column, and it updates flota.nr_rej2 and column 2 of
    ''' DataGridView4.
    ''' </summary>
    Private Sub DataGridView3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyData = Keys.Escape Then
            ToolStripButton1_Click(sender, e)
        End If

        If e.KeyData = Keys.F4 Then
            ToolStripButton2_Click(sender, e)
        End If
        If e.Alt And e.KeyCode = Keys.F4 Then
            _oknotbox_.Label1.Text = "Podaj nowy nr rej "
            _oknotbox_.ShowDialog()
            e.SuppressKeyPress = True
            Dim nr_rej2 As String = _oknotbox_.TextBox1.Text
            If Len(nr_rej2) > 0 Then
                _oknotn_.tn = "N"
                Dim stary_nr_rej2 As String = DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value
                _oknotn_.Label1.Text = "Zmienić " & stary_nr_rej2 & " na " & nr_rej2 & " ?"
                _oknotn_.ShowDialog()
                If _oknotn_.taknie = "T" Then

                    Dim lp As String
                    ' Same copy-then-retire sequence as for pojazd1: read the old row, insert it
                    ' under the new number with status A, then mark the old row N.
                    glowna.sql = "select * from pojazd2 where nr_rej2='" & sqlTekst(stary_nr_rej2) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myReader = glowna.myCommand.ExecuteReader

                    Dim vin2 As String

                    Dim waznosc_oc2 As String

                    Dim przeglad2 As String

                    Dim rodzaj_naczepy2 As String


                    Do While glowna.myReader.Read()
                        vin2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin2")))
                        waznosc_oc2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc2")))
                        przeglad2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad2")))
                        rodzaj_naczepy2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy2")))
                    Loop
                    glowna.myReader.Close()

                    ' Numbering as for pojazd1: one above the highest lp, or 1 when the table is
                    ' empty.
                    glowna.sql = "select max(lp+1) from pojazd2;"
                    glowna.myCommand.CommandText = glowna.sql
                    lp = Convert.ToString(glowna.myCommand.ExecuteScalar)

                    If Len(lp) = 0 Then
                        lp = "1"
                    End If


                    glowna.sql = "insert into pojazd2 (lp,nr_rej2,vin2,waznosc_oc2,przeglad2,rodzaj_naczepy2,status) values " & "('" + sqlTekst(lp) + "','" + sqlTekst(glowna.format_utf(nr_rej2)) + "','" + sqlTekst(vin2) + "','" + sqlTekst(glowna.format_utf(waznosc_oc2)) + "','" + sqlTekst(glowna.format_utf(przeglad2)) + "','" + sqlTekst(glowna.format_utf(rodzaj_naczepy2)) + "','A' );"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()
                    glowna.sql = "update pojazd2 set status='N' where nr_rej2='" & sqlTekst(stary_nr_rej2) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()

                    ' Only the first flota row with the old nr_rej2 is repointed.
                    glowna.sql = "update flota set nr_rej2='" & sqlTekst(nr_rej2) & "' where nr_rej2='" & sqlTekst(stary_nr_rej2) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()

                    Dim row As DataGridViewRow
                    Dim index As Integer
                    index = 0
                    For Each row In DataGridView4.Rows
                        ' Column 2 of DataGridView4 holds nr_rej2; only the first matching row is
                        ' updated.
                        If DataGridView4.Rows(index).Cells(2).Value.ToString = stary_nr_rej2 Then
                            DataGridView4.Rows(index).Cells(2).Value = nr_rej2
                            Exit For
                        End If
                        index = index + 1
                    Next
                    ' Runs once the database and DataGridView4 both already hold the new number.
                    wstaw_nr_rej2(sender, e)
                End If
            End If
        End If
        If e.KeyData = Keys.F5 Then
            ToolStripButton3_Click(sender, e)
        End If
        If e.KeyData = Keys.F8 Then
            ToolStripButton4_Click(sender, e)
        End If
        If e.KeyData = Keys.F9 Then
            ToolStripButton5_Click(sender, e)
        End If
        If e.KeyData = Keys.F12 Then
            ToolStripButton6_Click(sender, e)
        End If
    End Sub
#End Region

End Class
