''' <summary>
''' Lets the user filter transport records by driver, plates, recipient, the zal1 and zal2 location
''' codes, two date ranges and a status flag, then lists the matching rows as fixed-width text in
''' RichTextBox1 and prints that text page by page. Each field's KeyDown handler moves focus along a
''' fixed chain: Enter, Tab or Down go forward, Up goes back, Escape closes the form, and PageDown
''' (or Enter in the last field) runs Button1_Click. Button1_Click hides the filter group, writes a
''' header from firma, then a zt section and optionally a zl section, and shows the listing. All
''' queries, including the suggestion lookups, share glowna.myCommand and glowna.myReader, so every
''' reader is closed before the next query runs on that command. Printing resets the class-level
''' counters, and druk_f5_v2 then walks RichTextBox1.Lines, carrying lp, yPosition and byly_zlecenia
''' from one page callback to the next.
''' </summary>
Public Class ewidencja_f10
    ''' <summary>
    ''' Set by druk_f5_v2 the first time it meets the "Zlecenia transportu" heading, so that heading
    ''' forces exactly one page break per job; ToolStripButton2_Click clears it before each print.
    ''' </summary>
    Private byly_zlecenia As Boolean = False
    Public FirstPoint = 0
    Public FirstPoint2 = 0
    ''' <summary>
    ''' Vertical position of the last printed line on the current page; druk_f5_v2 zeroes it at the
    ''' start of every page and adds 16 for each line.
    ''' </summary>
    Private yPosition As Single = 0
    ''' <summary>
    ''' Index into RichTextBox1.Lines of the next line to print. It survives between PrintPage calls
    ''' so each page resumes where the previous one stopped, and it must be back at 0 before a new
    ''' job, or the job would start past the last line.
    ''' </summary>
    Private lp As Short = 0
    Private gdzie_wydruk As Short = 0

    Private Sub ewidencja_f10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Runs each time the form is shown and returns it to the filter view: the filter group
    ''' visible, the listing hidden and emptied, every field at its default and focus on the driver
    ''' combo box.
    ''' </summary>
    Private Sub ewidencja_f10_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        GroupBox1.Visible = True
        RichTextBox1.Visible = False
        RichTextBox1.Clear()
        ' glowna.kolor1 is read as three 3-character fields at positions 1, 5 and 9, so a value
        ' such as "200,180,090" gives red 200, green 180 and blue 90; the characters at positions
        ' 4 and 8 are skipped.
        Me.BackColor = System.Drawing.Color.FromArgb(Mid(glowna.kolor1, 1, 3), Mid(glowna.kolor1, 5, 3), Mid(glowna.kolor1, 9, 3))
        ComboBox3.Text = ""
        ComboBox3.Items.Clear()
        ComboBox2.Text = ""
        ComboBox2.Items.Clear()
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox6B.Text = ""
        TextBox6D.Text = ""
        TextBox7.Text = ""
        TextBox7B.Text = ""
        TextBox7D.Text = ""
        ' The default range for the main date runs from 1 January of the current year to today,
        ' and TextBox10 starts at 2, which adds no status condition to the query.
        TextBox8.Text = "01.01." & Format(Now, "yyyy")
        TextBox9.Text = Format(Now, "dd.MM.yyyy")
        TextBox9A.Text = ""
        TextBox9B.Text = ""
        TextBox10.Text = "2"
        ' CheckBox1 adds the zl section to the listing; CheckBox2 limits zt rows to those with no
        ' data2 value.
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        ComboBox3.Focus()

    End Sub

    Private Sub ewidencja_f10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' First link of the focus chain. Enter or Tab move to TextBox2 and clear the suggestion list;
    ''' Down and Escape act only while the drop-down is closed, so while it is open those keys stay
    ''' with the list.
    ''' </summary>
    Private Sub ComboBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
            ComboBox3.Items.Clear()
            Exit Sub
        End If
        ' PageDown from any field runs the report with whatever has been typed so far;
        ' Button1_Click replaces invalid dates and status before querying.
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up And ComboBox3.DroppedDown = False Then
        End If
        ' With the list closed, Down moves on to TextBox2 like Enter does, but it leaves the
        ' current suggestions in the list.
        If e.KeyData = Keys.Down And ComboBox3.DroppedDown = False Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape And ComboBox3.DroppedDown = False Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Plate field with the common pattern: forward to TextBox3, Up back to ComboBox3, Escape
    ''' closes the form, PageDown runs the report.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            ComboBox3.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ComboBox2.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox2.Focus()
            ' Moving back puts the caret at the start with nothing selected, so the next keystroke
            ' does not replace the whole field.
            TextBox2.SelectionStart = 0 : TextBox2.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Recipient combo box: Enter or Tab clear the suggestions and move to TextBox5, while Up and
    ''' Escape are honoured only when the drop-down is closed. Down has no branch here, so it stays
    ''' with the combo box for browsing the list.
    ''' </summary>
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            ComboBox2.Items.Clear()
            TextBox5.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up And ComboBox2.DroppedDown = False Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape And ComboBox2.DroppedDown = False Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Keys.Return has the same value as Keys.Enter, so this handler reacts to the same keys as the
    ''' others.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox6.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            ComboBox2.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox6B.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox5.Focus()
            TextBox5.SelectionStart = 0 : TextBox5.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    Private Sub TextBox6B_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6B.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox6D.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox6.Focus()
            TextBox6.SelectionStart = 0 : TextBox6.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub
    Private Sub TextBox6D_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6D.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox7.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox6B.Focus()
            TextBox6B.SelectionStart = 0 : TextBox6B.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' First of the three fields that feed the zal2 filters built in Button1_Click.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox7B.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox6D.Focus()
            TextBox6D.SelectionStart = 0 : TextBox6D.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    Private Sub TextBox7B_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7B.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox7D.Focus()
            ' From this field onward, moving forward also puts the caret at the start of the next
            ' field.
            TextBox7D.SelectionStart = 0 : TextBox7D.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox7.Focus()
            TextBox7.SelectionStart = 0 : TextBox7.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub
    Private Sub TextBox7D_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7D.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox8.Focus()
            TextBox8.SelectionStart = 0 : TextBox8.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox7B.Focus()
            TextBox7B.SelectionStart = 0 : TextBox7B.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moving forward out of the start date checks it through glowna.txt_to_date and IsDate, and
    ''' anything that fails is replaced by 1 January of the current year before focus moves. Moving
    ''' Up does not check it.
    ''' </summary>
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If IsDate(glowna.txt_to_date(TextBox8.Text)) = True Then
            Else
                TextBox8.Text = "01.01." & Format(Now, "yyyy")
            End If
            TextBox9.Focus()
            TextBox9.SelectionStart = 0 : TextBox9.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox7D.Focus()
            TextBox7D.SelectionStart = 0 : TextBox7D.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The end date is checked the same way but falls back to 31 December of the current year, so
    ''' an unreadable end date stretches the range to the end of the year.
    ''' </summary>
    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If IsDate(glowna.txt_to_date(TextBox9.Text)) = True Then
            Else
                TextBox9.Text = "31.12." & Format(Now, "yyyy")
            End If
            TextBox9A.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox8.Focus()
            TextBox8.SelectionStart = 0 : TextBox8.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Optional start of the data2 range; an empty field adds no data2 condition. Unlike TextBox8
    ''' and TextBox9, it is not checked when focus leaves it.
    ''' </summary>
    Private Sub TextBox9A_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9A.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox9B.Focus()
            TextBox9B.SelectionStart = 0 : TextBox9B.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox9.Focus()
            TextBox9.SelectionStart = 0 : TextBox9.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub
    Private Sub TextBox9B_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9B.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox10.Focus()
            TextBox10.SelectionStart = 0 : TextBox10.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox9A.Focus()
            TextBox9A.SelectionStart = 0 : TextBox9A.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Last field in the chain: Enter, Tab or Down force the status to 0, 1 or 2, turning anything
    ''' else into 1, and then run the report instead of moving focus.
    ''' </summary>
    Private Sub TextBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox10.Text = "2" Or TextBox10.Text = "1" Or TextBox10.Text = "0" Then
            Else
                TextBox10.Text = "1"
            End If
            ' sender is TextBox10 and e is the KeyEventArgs; Button1_Click accepts them as plain
            ' arguments and reads neither.
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Up Then
            TextBox9B.Focus()
            TextBox9B.SelectionStart = 0 : TextBox9B.SelectionLength = 0
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.PageDown Then
            Call Button1_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Checks the field after every key release, so it holds only 0, 1 or 2. Typing 2 after an
    ''' existing 1 gives "12", which becomes "1", and clearing the field with Backspace also turns
    ''' it into "1".
    ''' </summary>
    Private Sub TextBox10_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyUp
        If TextBox10.Text = "2" Or TextBox10.Text = "1" Or TextBox10.Text = "0" Then
        Else
            TextBox10.Text = "1"
        End If
        e.SuppressKeyPress = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the prompt dialog modally, so printing waits until the user closes it. It then resets
    ''' all page-tracking state that druk_f5_v2 carries between pages before starting a new
    ''' PrintDocument.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        _okno_.Label1.Text = "Przygotuj drukarke"
        _okno_.ShowDialog()
        yPosition = 0
        FirstPoint = 0
        FirstPoint2 = 0
        lp = 0
        gdzie_wydruk = 0
        byly_zlecenia = False

        ' A new document is created for each job, and its PrintPage event goes to druk_f5_v2,
        ' which is called once per page for as long as it sets HasMorePages to True.
        Dim pd As New System.Drawing.Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf Me.druk_f5_v2
        Dim i As Integer
        ' Tries each installed printer name in turn and stops at the default one by moving i to
        ' the last index; if none reports IsDefaultPrinter, the last installed printer stays
        ' selected.
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            pd.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
            If pd.PrinterSettings.IsDefaultPrinter Then
                pd.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                i = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            End If
        Next
        ' Exceptions from Print are shown in an error message box and not passed on to the caller.
        Try
            pd.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws RichTextBox1.Lines from index lp onward, one line every 16 units down the page, and
    ''' uses a 12-point title font for lines that begin with either section heading. A page ends
    ''' when yPosition exceeds 1080 or, once per job, when the "Zlecenia transportu" heading is
    ''' reached, so the zl section starts on a fresh page. The return happens before lp advances, so
    ''' the line that caused the break is the first one drawn on the next page.
    ''' </summary>
    Private Sub druk_f5_v2(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        yPosition = 0
        Dim lewy_margines As Single = 8
        Using czcionka As Font = New Font("ConsoleH", 7)
            Using czcionka_tytulu As Font = New Font("Courier New", 12)
                Dim czcionka_wiersza As Font
                czcionka_wiersza = czcionka
                Dim wysokosc As Single = 16
                Dim tekst As String
                ' The line count is read again on every page, so the listing text must not change
                ' during a print job or lp would point at different lines.
                Dim ile As Integer = RichTextBox1.Lines.Count

                For pozycja As Integer = lp To ile - 1
                    tekst = RichTextBox1.Lines(pozycja)
                    ' Empty lines among the last two skip the page-break checks, so trailing blank
                    ' lines cannot open an extra empty page. lp and pozycja stay equal throughout,
                    ' because both start at lp and advance together.
                    If (lp = ile - 2 Or lp = ile - 1) And tekst = "" Then
                    Else
                        ' byly_zlecenia limits this to one break: on the next page the same
                        ' heading is reached again with the flag set, and it is drawn normally.
                        If Mid(tekst, 1, 19) = "Zlecenia transportu" And byly_zlecenia = False Then
                            byly_zlecenia = True
                            yPosition = 0
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False
                        End If
                        ' Worked example: with no rule lines, the k-th line is drawn at 16k. The
                        ' 68th line lands at 1088, and the check before the 69th sees 1088 > 1080
                        ' and ends the page, giving 68 lines per page.
                        If yPosition > 1080 Then
                            yPosition = 0
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False
                        End If
                    End If

                    ' The title font is chosen by the text at the start of the line, not by the
                    ' formatting shown on screen, so a change to either heading in Button1_Click
                    ' must be made here too.
                    If Mid(tekst, 1, 20) = "Ewidencja transportu" Or Mid(tekst, 1, 19) = "Zlecenia transportu" Then
                        czcionka_wiersza = czcionka_tytulu
                    Else
                        czcionka_wiersza = czcionka
                    End If
                    ' A 13-underscore start marks the solid header rules, and moving them up 8
                    ' units puts the rule just under the text above it. The dashed row separators
                    ' begin with "_ " and are not matched.
                    If Mid(tekst, 1, 13) = "_____________" Then yPosition -= 8
                    yPosition += wysokosc
                    ' lewy_margines is passed as the x coordinate, giving a fixed left margin of 8.
                    e.Graphics.DrawString(tekst, czcionka_wiersza, System.Drawing.Brushes.Black, lewy_margines, yPosition, New System.Drawing.StringFormat())
                    ' lp advances only after a line is drawn, which lets a page break resume at
                    ' the line that was not drawn.
                    lp += 1
                Next
                e.Graphics.ResetTransform()
            End Using
        End Using
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In the listing view, F5 prints and Escape closes the form.
    ''' </summary>
    Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        If e.KeyData = Keys.F5 Then
            Call ToolStripButton2_Click(sender, e)
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole listing. It first replaces invalid input: the start date becomes 1 January,
    ''' the end date 31 December of the current year, and the status 2. It then switches to the
    ''' listing view, writes a header from firma, runs the zt query with the assembled filters and,
    ''' when CheckBox1 is ticked, adds a section from zl. Each run replaces the earlier listing,
    ''' because Text is assigned before anything is appended.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' These fonts affect only the on-screen text; druk_f5_v2 chooses its own fonts when
        ' printing.
        Dim czcionka As Font = New Font("ConsoleH", 7.2)
        Dim czcionka_tytulu As Font = New Font("Courier New", 14)
        If IsDate(glowna.txt_to_date(TextBox8.Text)) = True Then
        Else
            TextBox8.Text = "01.01." & Format(Now, "yyyy")
        End If
        If IsDate(glowna.txt_to_date(TextBox9.Text)) = True Then
        Else
            TextBox9.Text = "31.12." & Format(Now, "yyyy")
        End If
        ' Here an invalid status becomes 2 (no condition), whereas the TextBox10 key handlers turn
        ' it into 1.
        If TextBox10.Text = "2" Or TextBox10.Text = "1" Or TextBox10.Text = "0" Then
        Else
            TextBox10.Text = "2"
        End If


        ' Hides the filter group and places the listing at a fixed position and size;
        ' ewidencja_f10_Shown swaps the visibility back the next time the form is shown.
        GroupBox1.Visible = False
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
        RichTextBox1.Visible = True
        RichTextBox1.Location = New Point(30, 0)
        RichTextBox1.Size = New Size(730, 613)
        RichTextBox1.Focus()
        '-----------------------------------------------------------------------nagłówek
        Dim nazwa_odb, Nazwa_firmy2, Nazwa_firmy3, Nazwa_firmy4, Nazwa_firmy5, kod_firmy, miej_firmy, ul_firmy As Object
        ' If firma has several rows, the header uses the values of the last row read.
        glowna.sql = "select nodb,nodb1,nodb2,nodb3,nodb4,kodb,modb,uodb from firma;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myReader = glowna.myCommand.ExecuteReader
        Do While glowna.myReader.Read
            nazwa_odb = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))
            Nazwa_firmy2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1"))
            Nazwa_firmy3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb2"))
            Nazwa_firmy4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb3"))
            Nazwa_firmy5 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb4"))
            kod_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb"))
            miej_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))
            ul_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb"))
        Loop

        ' The reader is closed here because the shared command runs another query below.
        glowna.myReader.Close()
        RichTextBox1.Font = czcionka
        ' Assigning Text rather than appending discards any earlier listing and begins with two
        ' empty lines.
        RichTextBox1.Text = vbCr & vbCr
        RichTextBox1.AppendText(nazwa_odb + CType(vbCr, Char))
        ' The nodb1 to nodb4 lines are written only when they are not empty, so the header has
        ' between one and five name lines.
        If Len(Nazwa_firmy2) > 0 Then RichTextBox1.AppendText(Nazwa_firmy2 + CType(vbCr, Char))
        If Len(Nazwa_firmy3) > 0 Then RichTextBox1.AppendText(Nazwa_firmy3 + CType(vbCr, Char))
        If Len(Nazwa_firmy4) > 0 Then RichTextBox1.AppendText(Nazwa_firmy4 + CType(vbCr, Char))
        If Len(Nazwa_firmy5) > 0 Then RichTextBox1.AppendText(Nazwa_firmy5 + CType(vbCr, Char))
        RichTextBox1.SelectionFont = czcionka_tytulu
        ' The leading vbCr puts the heading at the start of a line, which druk_f5_v2 needs because
        ' it matches the first 20 characters of each line.
        RichTextBox1.AppendText(vbCr & "Ewidencja transportu" & Space(24))
        RichTextBox1.AppendText("DATA : " & Format(Now, "dd.MM.yyyy") & vbCr)
        RichTextBox1.AppendText("______________________________________________________________________________________________________________" & vbCr)
        ' The column headings follow the record layout below: the columns start at character 0,
        ' 12, 53 and 106.
        RichTextBox1.AppendText("Data        Kierowca                                 Komu                                               Status            " & vbCr)
        RichTextBox1.AppendText("            Załadunek" & vbCr)
        RichTextBox1.AppendText("Data        Rozładunek" & vbCr)
        RichTextBox1.AppendText("______________________________________________________________________________________________________________" & vbCr & vbCr)

        'wydruk Z
        Dim nr_rej1, nr_rej2, nodb, kierowca As String
        ' Each w_ variable holds one optional SQL fragment that begins with " and "; an empty
        ' filter field gives a single space instead, so the fragments can always be joined after
        ' the where clause.
        Dim w_kierowca, w_nr_rej1, w_nr_rej2, w_nodb, w_nodb1, w_platnik As String
        Dim w_kraj_zal1, w_kraj2_zal1, w_kraj3_zal1, w_kraj_zal2, w_kraj2_zal2, w_kraj3_zal2 As String
        Dim data, dataZ, data_zal, data_roz As String
        Dim data2_od, data2_do As Object
        Dim nrd, nip_kraj_zal1, nip_kraj_zal2, nip_kraj2_zal2, nip_kraj2_zal1, nip_kraj3_zal2, nip_kraj3_zal1, nip_kraj, nip_kraj2, nip_kraj3, kraj, kraj2, kraj3, kraj_zal1, kraj2_zal1, kraj3_zal1, kraj_zal2, kraj2_zal2, kraj3_zal2, fracht, platnik_fracht, waluta As String
        Dim kod_zal1, kod2_zal1, kod3_zal1, kod_zal2, kod2_zal2, kod3_zal2, kod, kod2, kod3, miejscowosc_zal1, miejscowosc2_zal1, miejscowosc3_zal1, miejscowosc_zal2, miejscowosc2_zal2, miejscowosc3_zal2, miejscowosc, miejscowosc2, miejscowosc3 As String
        Dim wiersz11, wiersz12, wiersz13, wiersz21, wiersz22, wiersz23 As String
        Dim w_status, status, zrealizowane, w_data2 As String
        Dim il As Integer
        '--------------------------------------------------------------
        'kierowca
        If Len(ComboBox3.Text) > 0 Then w_kierowca = " and kierowca like @kierowca "
        ' The driver, plate and recipient filters use LIKE against parameters that dodaj_parametry
        ' wraps in % on both sides, so they match anywhere in the column.
        If Len(ComboBox3.Text) = 0 Then w_kierowca = " "
        'nr_rej1
        If Len(TextBox2.Text) > 0 Then w_nr_rej1 = " and nr_rej1 like @nr_rej1 "
        If Len(TextBox2.Text) = 0 Then w_nr_rej1 = " "
        'nr_rej2
        If Len(TextBox3.Text) > 0 Then w_nr_rej2 = " and nr_rej2 like @nr_rej2 "
        If Len(TextBox3.Text) = 0 Then w_nr_rej2 = " "
        '------------------------------------------------------------
        'nodb
        If Len(ComboBox2.Text) > 0 Then
            ' The same ComboBox2 text filters nodb in zt and platnik in zl; both fragments are
            ' built here and each query uses its own.
            w_nodb = " and nodb like @nodb "
            w_platnik = " and platnik like @platnik "
        Else
            w_nodb = " " : w_platnik = " "
        End If
        'nodb1
        If Len(TextBox5.Text) > 0 Then w_nodb1 = " and nodb1 like @nodb1 "
        If Len(TextBox5.Text) = 0 Then w_nodb1 = " "
        'nip_kraj 1
        If Len(TextBox6.Text) > 0 Then w_kraj_zal1 = " and  locate(nip_kraj_zal1,@kraj_zal1)>0 and length(nip_kraj_zal1)>0 "
        ' locate(column, @param) > 0 turns the usual match around: a row passes when its stored
        ' value appears inside the typed text, so typing "AB CD" accepts rows whose value is AB or
        ' CD. The length check is needed because MySQL's locate returns 1 for an empty search
        ' string, which would otherwise let rows with an empty column through.
        If Len(TextBox6.Text) = 0 Then w_kraj_zal1 = " "
        If Len(TextBox6B.Text) > 0 Then w_kraj2_zal1 = " and  locate(nip_kraj2_zal1,@kraj2_zal1)>0 and length(nip_kraj2_zal1)>0 "
        If Len(TextBox6B.Text) = 0 Then w_kraj2_zal1 = " "
        If Len(TextBox6D.Text) > 0 Then w_kraj3_zal1 = " and  locate(nip_kraj3_zal1,@kraj3_zal1)>0 and length(nip_kraj3_zal1)>0 "
        If Len(TextBox6D.Text) = 0 Then w_kraj3_zal1 = " "
        'nip_kraj 2
        If Len(TextBox7.Text) > 0 Then w_kraj_zal2 = " and  locate(nip_kraj_zal2,@kraj_zal2)>0 and length(nip_kraj_zal2)>0 "
        If Len(TextBox7.Text) = 0 Then w_kraj_zal2 = " "
        If Len(TextBox7B.Text) > 0 Then w_kraj2_zal2 = " and  locate(nip_kraj2_zal2,@kraj2_zal2)>0 and length(nip_kraj2_zal2)>0 "
        If Len(TextBox7B.Text) = 0 Then w_kraj2_zal2 = " "
        If Len(TextBox7D.Text) > 0 Then w_kraj3_zal2 = " and  locate(nip_kraj3_zal2,@kraj3_zal2)>0 and length(nip_kraj3_zal2)>0 "
        If Len(TextBox7D.Text) = 0 Then w_kraj3_zal2 = " "
        'data
        data = glowna.txt_to_date(TextBox8.Text)
        ' Both dates go through glowna.txt_to_date before being bound as @data and @dataZ, and
        ' between makes both bounds inclusive.
        dataZ = glowna.txt_to_date(TextBox9.Text)
        zrealizowane = TextBox10.Text
        ' zrealizowane is always 0, 1 or 2 here because it was normalised above. SQL equality never
        ' matches NULL, so rows with NULL in X appear only under 2.
        Select Case zrealizowane
            Case "2"
                w_status = " "
            Case "1"
                w_status = " and X='X' "
            Case "0"
                w_status = " and X='' "
        End Select
        '-----------------------------------------------------------------

        'data2 od-do
        w_data2 = ""
        ' The data2 bounds start as empty strings and are bound as parameters even when w_data2
        ' stays empty.
        data2_od = ""
        data2_do = ""
        ' When both bounds are given, the range is inclusive. A single bound selects that exact
        ' data2 value, so filling only the start field does not mean "from this date onward".
        If Len(TextBox9A.Text) > 0 Or Len(TextBox9B.Text) > 0 Then
            If Len(TextBox9A.Text) > 0 And Len(TextBox9B.Text) > 0 Then
                data2_od = glowna.txt_to_date(TextBox9A.Text)
                data2_do = glowna.txt_to_date(TextBox9B.Text)
                w_data2 = " and data2 between @data2_od and @data2_do "
            ElseIf Len(TextBox9A.Text) > 0 Then
                data2_od = glowna.txt_to_date(TextBox9A.Text)
                w_data2 = " and data2=@data2_od "
            ElseIf Len(TextBox9B.Text) > 0 Then
                data2_do = glowna.txt_to_date(TextBox9B.Text)
                w_data2 = " and data2=@data2_do "
            End If
        End If
        Dim w_data2_pusta As String = ""
        ' This clause goes only into the zt query; the zl query below does not use w_data2_pusta.
        ' '0000-00-00' is listed because MySQL can store that zero date.
        If CheckBox2.Checked = True Then
            w_data2_pusta = " and (data2='0000-00-00' or data2 is null or data2='') "
        End If
        '-----------------------------------------------------------

        glowna.sql = "select * from zt where data between @data and @dataZ " & w_status & w_kierowca & w_nr_rej1 & w_nr_rej2 & w_nodb & w_nodb1 & w_kraj_zal1 & w_kraj2_zal1 & w_kraj3_zal1 & w_kraj_zal2 & w_kraj2_zal2 & w_kraj3_zal2 & w_data2 & w_data2_pusta & " order by data,cast(nrd as unsigned) "

        ' zt rows are ordered by date and then by nrd cast to a number, so an nrd of 9 sorts
        ' before 10 instead of after it as text would.
        glowna.myCommand.CommandText = glowna.sql
        ' Binds all parameters from the current field values; dodaj_parametry first removes any
        ' left over from an earlier query.
        dodaj_parametry(data, dataZ, data2_od, data2_do)
        glowna.myReader = glowna.myCommand.ExecuteReader
        ' il numbers the rows of this section from 1 for the "Lp" lines and is reset before the zl
        ' section.
        il = 0
        ' Finally closes the reader even when reading or formatting a column throws, so the shared
        ' command is free for the next query.
        Try
            Do While glowna.myReader.Read
                il = il + 1
                ' System.Convert.ToString turns DBNull into an empty string, so missing values
                ' print as blanks.
                nrd = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                nodb = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb")))
                kierowca = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                nr_rej1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                nr_rej2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                nip_kraj_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                kraj_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                kod_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                miejscowosc_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                ' Each location line joins four columns with single spaces and is cut to 40
                ' characters, so it fits its 41-character column with at least one space to spare.
                wiersz11 = Mid(nip_kraj_zal1 & " " & kraj_zal1 & " " & kod_zal1 & " " & miejscowosc_zal1, 1, 40)

                nip_kraj2_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal1")))
                kraj2_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal1")))
                kod2_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal1")))
                miejscowosc2_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal1")))
                wiersz12 = Mid(nip_kraj2_zal1 & " " & kraj2_zal1 & " " & kod2_zal1 & " " & miejscowosc2_zal1, 1, 40)

                nip_kraj3_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal1")))
                kraj3_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal1")))
                kod3_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal1")))
                miejscowosc3_zal1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal1")))
                wiersz13 = Mid(nip_kraj3_zal1 & " " & kraj3_zal1 & " " & kod3_zal1 & " " & miejscowosc3_zal1, 1, 40)
                '-------kierowca---------------------------------------------------
                kierowca = Mid(kierowca & "   " & nr_rej1 & " " & nr_rej2, 1, 40)
                '---------------------------------------------------------

                nip_kraj_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                kraj_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                kod_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                miejscowosc_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                wiersz21 = Mid(nip_kraj_zal2 & " " & kraj_zal2 & " " & kod_zal2 & " " & miejscowosc_zal2, 1, 40)

                nip_kraj2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal2")))
                kraj2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal2")))
                kod2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal2")))
                miejscowosc2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal2")))
                wiersz22 = Mid(nip_kraj2_zal2 & " " & kraj2_zal2 & " " & kod2_zal2 & " " & miejscowosc2_zal2, 1, 40)

                nip_kraj3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal2")))
                kraj3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal2")))
                kod3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal2")))
                miejscowosc3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal2")))
                wiersz23 = Mid(nip_kraj3_zal2 & " " & kraj3_zal2 & " " & kod3_zal2 & " " & miejscowosc3_zal2, 1, 40)

                fracht = Format(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht")), "0.00")
                waluta = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waluta")))
                data_zal = ""
                ' GetMySqlDateTime reads zero or invalid MySQL dates without throwing;
                ' IsValidDateTime is False for them, and the date column is then left blank.
                If glowna.myReader.GetMySqlDateTime("data").IsValidDateTime = True Then
                    data_zal = Format(glowna.myReader.GetMySqlDateTime("data").GetDateTime, "dd.MM.yyyy")
                End If
                data_roz = ""
                If glowna.myReader.GetMySqlDateTime("data2").IsValidDateTime = True Then
                    data_roz = Format(glowna.myReader.GetMySqlDateTime("data2").GetDateTime, "dd.MM.yyyy")
                End If
                ' X holds the status printed in the last column; it is the same column the status
                ' filter compares with 'X' or an empty value.
                status = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("X")))
                'wiersz NR 1
                RichTextBox1.AppendText("Lp " & il.ToString & vbCr)
                ' Worked layout: a "dd.MM.yyyy" date has 10 characters and gets 2 spaces to reach
                ' 12. A driver line "DRIVER   AAA1 BBB2" has 18 characters and gets 23 spaces to
                ' reach column 53. nodb is then padded to 53 characters, so the status starts at
                ' column 106.
                RichTextBox1.AppendText(data_zal & Space(12 - Len(data_zal)) & kierowca & Space(41 - Len(kierowca)) & nodb & Space(53 - Len(nodb)) & status & vbCr)
                ' The first zal1 line is always written. The second and third are written only if
                ' they hold more than spaces; when all four columns are empty, the joined text is
                ' three spaces, which Trim reduces to nothing.
                RichTextBox1.AppendText(Space(12) & wiersz11 & Space(41 - Len(wiersz11)) & vbCr)
                If Len(Trim(wiersz12)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz12 & Space(41 - Len(wiersz12)) & vbCr)
                If Len(Trim(wiersz13)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz13 & Space(41 - Len(wiersz13)) & vbCr)
                ' The data2 date fills the first 12 columns of the first zal2 line.
                RichTextBox1.AppendText(data_roz & Space(12 - Len(data_roz)) & wiersz21 & Space(41 - Len(wiersz21)) & vbCr)
                If Len(Trim(wiersz22)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz22 & Space(41 - Len(wiersz22)) & vbCr)
                If Len(Trim(wiersz23)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz23 & Space(41 - Len(wiersz23)) & vbCr)
                RichTextBox1.AppendText("_ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _" & vbCr)

            Loop
        Finally
            glowna.myReader.Close()
        End Try
        ' Clears the bound parameters so none of them remain on the shared command for its next
        ' use.
        glowna.myCommand.Parameters.Clear()

        'wydruk M
        If CheckBox1.Checked = True Then
            ' Setting SelectionFont at the end of the text makes the appended heading appear in
            ' the title font on screen.
            RichTextBox1.SelectionFont = czcionka_tytulu
            ' The leading vbCr puts the heading at the start of a line, where druk_f5_v2 matches
            ' its first 19 characters to begin a new printed page.
            RichTextBox1.AppendText(vbCr & "Zlecenia transportu" & Space(25))
            RichTextBox1.AppendText("DATA : " & Format(Now, "dd.MM.yyyy") & vbCr)
            RichTextBox1.AppendText("______________________________________________________________________________________________________________" & vbCr)
            RichTextBox1.AppendText("Data        Kierowca                                 Komu                                               Status            " & vbCr)
            ' The second heading line reads Fracht here because zl rows put platnik_fracht in the
            ' first 12 columns and fracht after the first location.
            RichTextBox1.AppendText("Fracht      Załadunek" & vbCr)
            RichTextBox1.AppendText("Data        Rozładunek" & vbCr)
            RichTextBox1.AppendText("______________________________________________________________________________________________________________" & vbCr & vbCr)

            ' Uses the same fragments as the zt query, except that the recipient text filters
            ' platnik, there is no nodb1 filter and the CheckBox2 empty-data2 condition is not
            ' added.
            glowna.sql = "select * from zl where data between @data and @dataZ " & w_status & w_kierowca & w_nr_rej1 & w_nr_rej2 & w_platnik & w_kraj_zal1 & w_kraj2_zal1 & w_kraj3_zal1 & w_kraj_zal2 & w_kraj2_zal2 & w_kraj3_zal2 & w_data2 & " order by data,cast(nrd as unsigned) "


            glowna.myCommand.CommandText = glowna.sql
            dodaj_parametry(data, dataZ, data2_od, data2_do)
            glowna.myReader = glowna.myCommand.ExecuteReader
            il = 0
            Try
                Do While glowna.myReader.Read
                    il = il + 1
                    nrd = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                    nodb = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb")))
                    kierowca = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                    nr_rej1 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                    nr_rej2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                    nip_kraj = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                    kraj = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                    kod = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                    miejscowosc = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                    wiersz11 = Mid(nip_kraj & " " & kraj & " " & kod & " " & miejscowosc, 1, 40)

                    nip_kraj2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal1")))
                    kraj2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal1")))
                    kod2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal1")))
                    miejscowosc2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal1")))
                    wiersz12 = Mid(nip_kraj2 & " " & kraj2 & " " & kod2 & " " & miejscowosc2, 1, 40)

                    nip_kraj3 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal1")))
                    kraj3 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal1")))
                    kod3 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal1")))
                    miejscowosc3 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal1")))
                    wiersz13 = Mid(nip_kraj3 & " " & kraj3 & " " & kod3 & " " & miejscowosc3, 1, 40)


                    '-------kierowca---------------------------------------------------

                    kierowca = Mid(kierowca & "   " & nr_rej1 & " " & nr_rej2, 1, 40)
                    '---------------------------------------------------------

                    nip_kraj_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                    kraj_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                    kod_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                    miejscowosc_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                    wiersz21 = Mid(nip_kraj_zal2 & " " & kraj_zal2 & " " & kod_zal2 & " " & miejscowosc_zal2, 1, 40)

                    nip_kraj2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal2")))
                    kraj2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal2")))
                    kod2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal2")))
                    miejscowosc2_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal2")))
                    wiersz22 = Mid(nip_kraj2_zal2 & " " & kraj2_zal2 & " " & kod2_zal2 & " " & miejscowosc2_zal2, 1, 40)

                    nip_kraj3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal2")))
                    kraj3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal2")))
                    kod3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal2")))
                    miejscowosc3_zal2 = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal2")))
                    wiersz23 = Mid(nip_kraj3_zal2 & " " & kraj3_zal2 & " " & kod3_zal2 & " " & miejscowosc3_zal2, 1, 40)

                    fracht = Format(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht")), "0.00")
                    ' platnik_fracht stays empty if the read or formatting inside the Try throws,
                    ' which leaves that row's first column blank.
                    platnik_fracht = ""
                    Try ' zabescieczenie gdy kolumny nie ma wgłownej tabeli zl
                        platnik_fracht = Format(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("platnik_fracht")), "0.00")
                    Catch ex As Exception
                    End Try

                    waluta = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waluta")))
                    data_zal = ""
                    ' zl rows take their first date from data_zal, whereas zt rows use data.
                    If glowna.myReader.GetMySqlDateTime("data_zal").IsValidDateTime = True Then
                        data_zal = Format(glowna.myReader.GetMySqlDateTime("data_zal").GetDateTime, "dd.MM.yyyy")
                    End If
                    data_roz = ""
                    If glowna.myReader.GetMySqlDateTime("data2").IsValidDateTime = True Then
                        data_roz = Format(glowna.myReader.GetMySqlDateTime("data2").GetDateTime, "dd.MM.yyyy")
                    End If
                    status = System.Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("X")))

                    RichTextBox1.AppendText("Lp " & il.ToString & vbCr)
                    RichTextBox1.AppendText(data_zal & Space(12 - Len(data_zal)) & kierowca & Space(41 - Len(kierowca)) & nodb & Space(53 - Len(nodb)) & status & vbCr)
                    ' Puts platnik_fracht in the date column and fracht right after the first
                    ' location, padded to 12 characters; both have two decimals, so 1250 prints as
                    ' 1250.00.
                    RichTextBox1.AppendText(platnik_fracht & Space(12 - Len(platnik_fracht)) & wiersz11 & Space(41 - Len(wiersz11)) & fracht & Space(12 - Len(fracht)) & vbCr)
                    If Len(Trim(wiersz12)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz12 & Space(41 - Len(wiersz12)) & vbCr)
                    If Len(Trim(wiersz13)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz13 & Space(41 - Len(wiersz13)) & vbCr)
                    RichTextBox1.AppendText(data_roz & Space(12 - Len(data_roz)) & wiersz21 & Space(41 - Len(wiersz21)) & vbCr)
                    If Len(Trim(wiersz22)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz22 & Space(41 - Len(wiersz22)) & vbCr)
                    If Len(Trim(wiersz23)) > 0 Then RichTextBox1.AppendText(Space(12) & wiersz23 & Space(41 - Len(wiersz23)) & vbCr)
                    RichTextBox1.AppendText("_ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _" & vbCr)

                Loop
            Finally
                glowna.myReader.Close()
            End Try
            glowna.myCommand.Parameters.Clear()
        End If

        ' Moves the caret to the start so the listing is shown from the top.
        ' Mono's RichTextBox breaks lines only at vbLf; with vbCr the listing is one wrapped line
        ' on screen and in Lines.
        RichTextBox1.Text = RichTextBox1.Text.Replace(vbCr, vbLf)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Binds every parameter that either report query may use, reading the filter fields directly.
    ''' LIKE filters get % on both sides, while the six locate filters get the raw text. It runs
    ''' before each of the zt and zl queries because Button1_Click clears the parameters after each
    ''' one.
    ''' </summary>
    Private Sub dodaj_parametry(ByVal data As String, ByVal dataZ As String, ByVal data2_od As Object, ByVal data2_do As Object)
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@data", data)
        glowna.myCommand.Parameters.AddWithValue("@dataZ", dataZ)
        glowna.myCommand.Parameters.AddWithValue("@kierowca", "%" & ComboBox3.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@nr_rej1", "%" & TextBox2.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@nr_rej2", "%" & TextBox3.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@nodb", "%" & ComboBox2.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@platnik", "%" & ComboBox2.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@nodb1", "%" & TextBox5.Text & "%")
        glowna.myCommand.Parameters.AddWithValue("@kraj_zal1", TextBox6.Text)
        glowna.myCommand.Parameters.AddWithValue("@kraj2_zal1", TextBox6B.Text)
        glowna.myCommand.Parameters.AddWithValue("@kraj3_zal1", TextBox6D.Text)
        glowna.myCommand.Parameters.AddWithValue("@kraj_zal2", TextBox7.Text)
        glowna.myCommand.Parameters.AddWithValue("@kraj2_zal2", TextBox7B.Text)
        glowna.myCommand.Parameters.AddWithValue("@kraj3_zal2", TextBox7D.Text)
        ' data2_od and data2_do are Object, so they can carry either the empty default or whatever
        ' glowna.txt_to_date returned.
        glowna.myCommand.Parameters.AddWithValue("@data2_od", data2_od)
        glowna.myCommand.Parameters.AddWithValue("@data2_do", data2_do)
    End Sub

    ''' <summary>
    ''' Overtype at full length: when the box holds MaxLength characters and nothing is selected,
    ''' one character after the caret is selected, so the typed key replaces it instead of being
    ''' refused by the length limit.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If TextBox8.Text.Length = TextBox8.MaxLength And TextBox8.SelectedText = "" Then TextBox8.SelectionLength = 1
    End Sub
    ''' <summary>
    ''' Every key release passes the box and the key event to glowna.txtbox_date.
    ''' </summary>
    Private Sub TextBox8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyUp
        Call glowna.txtbox_date(TextBox8, e)
    End Sub

    ''' <summary>
    ''' The same overtype rule as TextBox8, applied to the end date.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If TextBox9.Text.Length = TextBox9.MaxLength And TextBox9.SelectedText = "" Then TextBox9.SelectionLength = 1
    End Sub
    Private Sub TextBox9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyUp
        Call glowna.txtbox_date(TextBox9, e)
    End Sub

    Private Sub TextBox9A_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9A.KeyPress
        If TextBox9A.Text.Length = TextBox9A.MaxLength And TextBox9A.SelectedText = "" Then TextBox9A.SelectionLength = 1
    End Sub

    Private Sub TextBox9A_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9A.KeyUp
        Call glowna.txtbox_date(TextBox9A, e)
    End Sub
    Private Sub TextBox9B_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9B.KeyPress
        If TextBox9B.Text.Length = TextBox9B.MaxLength And TextBox9B.SelectedText = "" Then TextBox9B.SelectionLength = 1
    End Sub

    Private Sub TextBox9B_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9B.KeyUp
        Call glowna.txtbox_date(TextBox9B, e)
    End Sub

    ''' <summary>
    ''' Live suggestions for the driver field. Navigation keys are ignored; any other key reloads up
    ''' to 10 matching names through sprawdz_nazwiska and opens the list if it has any. The typed
    ''' text is saved first and written back with the caret at its end, so the user's input survives
    ''' the list being rebuilt and opened.
    ''' </summary>
    Private Sub ComboBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyUp
        Dim txt As String
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = Keys.PageDown Then
            Exit Sub
        Else
            txt = ""
            If Len(ComboBox3.Text) <> 0 Then
                txt = ComboBox3.Text
            End If
            Call sprawdz_nazwiska()
            If ComboBox3.Items.Count > 0 Then
                ComboBox3.DroppedDown = True
            Else
                ' With no matches, an empty item is added and the list is closed, and any
                ' exception from closing it is ignored.
                ComboBox3.Items.Add("")
                Try
                    ComboBox3.DroppedDown = False
                Catch
                End Try
            End If
            If Len(txt) > 0 Then
                ComboBox3.Text = txt
                ComboBox3.SelectionStart = Len(ComboBox3.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forces upper case while typing; the caret position is saved and restored around the
    ''' assignment because assigning Text moves it.
    ''' </summary>
    Private Sub ComboBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.TextChanged
        Dim Sel As Integer = ComboBox3.SelectionStart
        ComboBox3.Text = ComboBox3.Text.ToUpper
        ComboBox3.SelectionStart = Sel
    End Sub
    ''' <summary>
    ''' The same live-suggestion pattern for the recipient field, filled by sprawdz_nodb from zo.
    ''' </summary>
    Private Sub ComboBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyUp
        Dim txt As String
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = Keys.PageDown Then
            Exit Sub
        Else
            txt = ""
            If Len(ComboBox2.Text) <> 0 Then
                txt = ComboBox2.Text
            End If
            Call sprawdz_nodb()
            If ComboBox2.Items.Count > 0 Then
                ComboBox2.DroppedDown = True
            Else
                ComboBox2.Items.Add("")
                Try
                    ComboBox2.DroppedDown = False
                Catch
                End Try
            End If
            If Len(txt) > 0 Then
                ComboBox2.Text = txt
                ComboBox2.SelectionStart = Len(ComboBox2.Text)
            End If
        End If
    End Sub

    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        Dim Sel As Integer = ComboBox2.SelectionStart
        ComboBox2.Text = ComboBox2.Text.ToUpper
        ComboBox2.SelectionStart = Sel
    End Sub

    ''' <summary>
    ''' Refills ComboBox3 with up to 10 flota surnames that start with the typed text, sorted by
    ''' nazwisko; with an empty field the list is only cleared. It clears the shared command's
    ''' parameters before and after, and closes its reader, so the command is ready for the report
    ''' queries.
    ''' </summary>
    Public Function sprawdz_nazwiska()
        ComboBox3.Items.Clear()
        If Len(ComboBox3.Text) > 0 Then
            glowna.sql = "select nazwisko from flota where nazwisko like @nazwisko order by nazwisko limit 10;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", ComboBox3.Text & "%")
            glowna.myReader = glowna.myCommand.ExecuteReader
            Do While glowna.myReader.Read
                ComboBox3.Items.Add(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko"))))
            Loop
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        End If
    End Function
    ''' <summary>
    ''' Like sprawdz_nazwiska but for ComboBox2: it matches nodb in zo anywhere in the value (% on
    ''' both sides), not only at the start.
    ''' </summary>
    Public Function sprawdz_nodb()
        ComboBox2.Items.Clear()
        If Len(ComboBox2.Text) > 0 Then
            glowna.sql = "select nodb from zo where nodb like @nodb order by nodb limit 10;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nodb", "%" & ComboBox2.Text & "%")
            glowna.myReader = glowna.myCommand.ExecuteReader
            Do While glowna.myReader.Read
                ComboBox2.Items.Add(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))))
            Loop
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        End If
    End Function

End Class
