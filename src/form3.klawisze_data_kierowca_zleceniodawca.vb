Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that the Handles clauses on the KeyDown handlers
    ''' below can attach to them. ComboBox2_KeyDown fills TextBox11 through TextBox17 from a lookup.
    ''' </summary>
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Enter, Tab or Down checks the date and warns when it is not today's date. When tryb is
    ''' "dopisanie" it also proposes the next document number for that year in TextBox2, then moves
    ''' focus on. PageDown, Up and Escape follow the same pattern as the other field handlers.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then


            ' The Then branch is empty on purpose. Input passes when the text converts to a date,
            ' or in "szukanie" mode without any check. Otherwise the caret goes to the start and
            ' the handler exits before SuppressKeyPress, so focus stays here and the key keeps its
            ' default handling.
            If IsDate(glowna.txt_to_date(TextBox3.Text)) Or tryb = "szukanie" Then
            Else
                TextBox3.SelectionStart = 0
                TextBox3.SelectionLength = 0
                Exit Sub
            End If

            ' This compares the raw text with today's date in dd.MM.yyyy form. Any other valid
            ' date shows the dialog, but only as a warning: after it closes, execution continues
            ' with the numbering and the focus change.
            If Not TextBox3.Text = Format(Now, "dd.MM.yyyy") And Not tryb = "szukanie" Then
                _okno_.Label1.Text = "POMYLONO DATE !!!"
                _okno_.ShowDialog()


            End If


            If IsDate(glowna.txt_to_date(TextBox3.Text)) And tryb = "dopisanie" Then
                ' Mid(TextBox3.Text, 7, 4) takes characters 7 to 10, which is the year part of a
                ' dd.MM.yyyy string. The query returns the largest nrd among that year's zt rows
                ' plus one, so a year whose highest number is 41 yields 42. glowna.sql and
                ' glowna.myCommand are shared by every lookup in this class, so each query
                ' replaces the previous CommandText.
                glowna.sql = "SELECT max(cast(nrd as unsigned)+1) FROM zt WHERE  date_format(data,'%Y')='" & Mid(TextBox3.Text, 7, 4) & "' "
                glowna.myCommand.CommandText = glowna.sql
                Dim numer_dokumentu As String = Convert.ToString(glowna.myCommand.ExecuteScalar)

                ' When the year has no rows, the scalar is null or DBNull and Convert.ToString
                ' gives an empty string. The number then starts at "1".
                If Len(numer_dokumentu) = 0 Then numer_dokumentu = "1"
                TextBox2.Text = numer_dokumentu
            End If
            ' In "dopisanie" mode TextBox4 is skipped and focus goes straight to ComboBox3.
            If tryb = "dopisanie" Then
                ComboBox3.Focus()
            Else
                TextBox4.Focus()
                TextBox4.SelectionStart = 0
                TextBox4.SelectionLength = 0
            End If
            e.SuppressKeyPress = True
        End If
        ' PageDown runs Button1_Click from every field handler in this class, passing on the same
        ' sender and key event.
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' Up from TextBox3 goes to TextBox4, and Up from TextBox4 comes back here, so the two
        ' fields alternate.
        If e.KeyData = Keys.Up Then
            TextBox4.Focus()
            TextBox4.SelectionStart = 0
            TextBox4.SelectionLength = 0
            e.SuppressKeyPress = True

        End If
        ' In "dopisanie" mode Escape removes the grid's current row and returns focus to the grid.
        ' This needs DataGridView1.CurrentRow to be set. In other modes the grid gets focus and
        ' DataGridView1_SelectionChanged is called directly with this key event.
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is a navigation-only handler. Forward keys go to ComboBox3 and Up goes back to
    ''' TextBox3.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ComboBox3.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox3.Focus()
            TextBox3.SelectionStart = 0
            TextBox3.SelectionLength = 0
            e.SuppressKeyPress = True

        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub
    ''' <summary>
    ''' On Enter or Tab the name in ComboBox3 is looked up in flota to get two registration numbers,
    ''' shown in TextBox6 and TextBox7. For each number, its OC validity and przeglad dates are read
    ''' from pojazd1 or pojazd2, and a dialog is shown for each date that is 30 days away or less.
    ''' </summary>
    Private Sub ComboBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            ' An empty name, or tryb "szukanie", skips all lookups and goes to the Else branch,
            ' which clears TextBox6 and TextBox7.
            If Len(ComboBox3.Text) > 0 And Not tryb = "szukanie" Then
                Dim data_oc As String
                Dim przeglad As String
                Dim data_oc2 As String
                Dim przeglad2 As String
                ' r0 to r3 hold the day differences for the four dates that are checked.
                Dim r0, r1, r2, r3 As Integer
                glowna.sql = "select nr_rej1 from flota where nazwisko ='" & glowna.format_utf(ComboBox3.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox6.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                If Len(TextBox6.Text) > 0 Then
                    glowna.sql = "select waznosc_oc from pojazd1 where nr_rej1 ='" & glowna.format_utf(TextBox6.Text) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    data_oc = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    If Len(data_oc) > 0 Then
                        If IsDate(glowna.txt_to_date(data_oc)) Then

                            ' Formatting Now as yyyy-MM-dd and converting it back drops the time
                            ' of day, so DateDiff counts whole calendar days from today to the
                            ' stored date. The result is negative once the date has passed.
                            r0 = DateDiff(DateInterval.Day, CDate(Format(Now, "yyyy-MM-dd")), CDate(glowna.txt_to_date(data_oc)))

                            ' Any count up to 30, including zero and negative values, triggers the
                            ' dialog. For example, 10 days ahead or 5 days past (-5) both show it,
                            ' while 45 does not.
                            If r0 <= 30 Then
                                _oknotbox_.Label1.Text = TextBox6.Text & " ważność OC: " & data_oc
                                _oknotbox_.ShowDialog()
                            End If

                        End If
                    End If
                    ' The przeglad date is read with a separate query on the same nr_rej1, and is
                    ' checked even when no OC date was found.
                    glowna.sql = "select przeglad from pojazd1 where nr_rej1 ='" & glowna.format_utf(TextBox6.Text) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    przeglad = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    If Len(przeglad) > 0 Then
                        If IsDate(glowna.txt_to_date(przeglad)) Then

                            r1 = DateDiff(DateInterval.Day, CDate(Format(Now, "yyyy-MM-dd")), CDate(glowna.txt_to_date(przeglad)))

                            If r1 <= 30 Then
                                _oknotbox_.Label1.Text = TextBox6.Text & " przeglad: " & przeglad
                                _oknotbox_.ShowDialog()
                            End If

                        End If
                    End If

                End If

                ' The second vehicle is handled the same way through nr_rej2, pojazd2 and the
                ' columns ending in 2. It is looked up whether or not nr_rej1 was found.
                glowna.sql = "select nr_rej2 from flota where nazwisko ='" & glowna.format_utf(ComboBox3.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox7.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                If Len(TextBox7.Text) > 0 Then
                    glowna.sql = "select waznosc_oc2 from pojazd2 where nr_rej2 ='" & glowna.format_utf(TextBox7.Text) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    data_oc2 = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    If Len(data_oc2) > 0 Then
                        If IsDate(glowna.txt_to_date(data_oc2)) Then

                            r2 = DateDiff(DateInterval.Day, CDate(Format(Now, "yyyy-MM-dd")), CDate(glowna.txt_to_date(data_oc2)))

                            If r2 <= 30 Then
                                _oknotbox_.Label1.Text = TextBox7.Text & " ważność OC: " & data_oc2
                                _oknotbox_.ShowDialog()
                            End If

                        End If
                    End If
                    glowna.sql = "select przeglad2 from pojazd2 where nr_rej2 ='" & glowna.format_utf(TextBox7.Text) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    przeglad2 = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    If Len(przeglad2) > 0 Then
                        If IsDate(glowna.txt_to_date(przeglad2)) Then

                            r3 = DateDiff(DateInterval.Day, CDate(Format(Now, "yyyy-MM-dd")), CDate(glowna.txt_to_date(przeglad2)))

                            If r3 <= 30 Then
                                _oknotbox_.Label1.Text = TextBox7.Text & " przeglad: " & przeglad2
                                _oknotbox_.ShowDialog()
                            End If

                        End If
                    End If
                End If

            Else
                TextBox6.Text = "" : TextBox7.Text = ""

            End If
            ' These three focus calls run in order, so the last one to run wins. Focus lands on
            ' ComboBox2 whenever TextBox7 has text. Otherwise it lands on TextBox7 when TextBox6
            ' has text, and otherwise on TextBox6.
            TextBox6.Focus()
            If Len(TextBox6.Text) > 0 Then TextBox7.Focus()
            If Len(TextBox7.Text) > 0 Then ComboBox2.Focus()
            e.SuppressKeyPress = True

            ' The dropdown items are cleared after every Enter or Tab, including when the name was
            ' empty.
            ComboBox3.Items.Clear()
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' Up, Down and Escape act only while the list is closed, so the arrow keys still move
        ' through an open dropdown.
        If e.KeyData = Keys.Up And ComboBox3.DroppedDown = False Then
            TextBox4.Focus()
            TextBox4.SelectionStart = 0
            TextBox4.SelectionLength = 0

            e.SuppressKeyPress = True

        End If
        ' Down on a closed list moves to TextBox6 without running the lookup that Enter and Tab
        ' run.
        If e.KeyData = Keys.Down And ComboBox3.DroppedDown = False Then
            TextBox6.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Escape And ComboBox3.DroppedDown = False Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is a navigation-only handler. Forward keys go to TextBox7 and Up returns to ComboBox3.
    ''' </summary>
    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then


            TextBox7.Focus()

            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then

            ComboBox3.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is a navigation-only handler. Forward keys go to ComboBox2 and Up returns to TextBox6.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then


            ComboBox2.Focus()

            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then

            TextBox6.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If

    End Sub
    ''' <summary>
    ''' On Enter or Tab the text in ComboBox2 is matched against nodb in zo. The matched row's
    ''' columns fill TextBox11 through TextBox17 and ComboBox1, and also TextBox57 outside
    ''' "szukanie" mode. Each column is fetched with its own query.
    ''' </summary>
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown

        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            ' The item list is emptied before the lookup, whatever the text.
            ComboBox2.Items.Clear()

            If Len(ComboBox2.Text) > 0 Then
                glowna.sql = "select odb from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                ' When no row matches, Convert.ToString turns the missing scalar into an empty
                ' string, so the field is blanked rather than left with its old value.
                TextBox11.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)


                glowna.sql = "select nodb1 from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox12.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)

                glowna.sql = "select uodb from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox13.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)

                glowna.sql = "select kodb from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox14.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)

                glowna.sql = "select modb from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox15.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)


                glowna.sql = "select nip_kraj from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox16.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)

                glowna.sql = "select regon from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                TextBox17.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)


                glowna.sql = "select spz from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                glowna.myCommand.CommandText = glowna.sql
                ' The spz column goes into ComboBox1.Text directly, so it replaces whatever was
                ' typed or selected there.
                ComboBox1.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)

                ' TextBox57 is filled only when tryb is not "szukanie".
                If Not tryb = "szukanie" Then
                    glowna.sql = "select tez from zo where nodb ='" & glowna.format_utf(ComboBox2.Text) & "' limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    TextBox57.Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                End If
            Else

                ' An empty name clears TextBox11 through TextBox17 only. ComboBox1 and TextBox57
                ' keep their current contents.
                TextBox11.Text = "" : TextBox12.Text = "" : TextBox13.Text = "" : TextBox14.Text = "" : TextBox15.Text = "" : TextBox16.Text = "" : TextBox17.Text = ""

            End If
            ' Focus goes to TextBox11 when it is enabled. Otherwise it jumps to TextBox21,
            ' skipping the whole group of fields filled above.
            If TextBox11.Enabled = True Then TextBox11.Focus() Else TextBox21.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' As with ComboBox3, Up and Escape are ignored while the dropdown is open, so list
        ' navigation still works.
        If e.KeyData = Keys.Up And ComboBox2.DroppedDown = False Then
            TextBox7.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape And ComboBox2.DroppedDown = False Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is a navigation-only handler. Forward keys go to TextBox12, Up returns to ComboBox2,
    ''' and Escape behaves as in the other field handlers.
    ''' </summary>
    Private Sub TextBox11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then


            TextBox12.Focus()

            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then

            ComboBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
End Class
