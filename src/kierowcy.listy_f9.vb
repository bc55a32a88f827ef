' Turns the grid on the selected tab into a fixed-width text table and, on a later click, prints
' it. ToolStripButton5_Click picks its path by whether RichTextBox1 is visible. While the box is
' hidden, it fills the box from DataGridView4, DataGridView1, DataGridView2 or DataGridView3 for
' tabs 0 to 3, shows it and sets the toolbar for printing. Once the box is visible, the same
' button resets the form's print fields, selects the default printer and prints through druk_f9. A
' report must therefore be built before it can be printed.
Imports MySql.Data.MySqlClient
Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so these hold Object; the click handler sets both to 0 before each
    ''' print.
    ''' </summary>
    Public FirstPoint
    Public FirstPoint2
    Dim gdzie_wydruk As Int16
    ''' <summary>
    ''' These three are also Object, but each print starts them at the string "0" rather than the
    ''' number 0.
    ''' </summary>
    Dim wartosc_razem
    Dim wartosc_netto
    Dim wartosc_zakupu
    ''' <summary>
    ''' Build and print share this button: the build branch makes RichTextBox1 visible, and that is
    ''' what sends the next click to the print branch.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If RichTextBox1.Visible = True Then
            _okno_.Label1.Text = "Przygotuj drukarke"
            ' ShowDialog blocks, so the reset and printing below wait until the user closes the
            ' printer-preparation prompt.
            _okno_.ShowDialog()

            ' Every print job starts with these form-level values back at zero, whatever an
            ' earlier print left in them.
            FirstPoint = 0
            FirstPoint2 = 0
            lp = 0
            gdzie_wydruk = 0
            wartosc_razem = "0"
            wartosc_netto = "0"
            wartosc_zakupu = "0"

            Dim MyPd As New System.Drawing.Printing.PrintDocument
            ' A new PrintDocument is made on each click, so druk_f9 is attached once per job and
            ' handlers never accumulate on one object.
            AddHandler MyPd.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Me.druk_f9)

            ' Each installed printer name is tried in turn until IsDefaultPrinter reports true. If
            ' no printer reports true, PrinterName ends at the last installed one. With no
            ' printers installed the body never runs and the document keeps its initial settings.
            Dim i As Integer
            'Z nazwami drukarek
            For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                'przywraca sytandardowa drukarke
                MyPd.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                If MyPd.PrinterSettings.IsDefaultPrinter Then
                    MyPd.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                    ' Moving the counter to its upper bound makes Next step past it, so the loop
                    ' ends with the default printer's name still in PrinterName.
                    i = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                End If
            Next
            Try
                ' Errors from printing, such as an unusable printer, go to a message box and do
                ' not leave the click handler.
                MyPd.Print()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' Each branch tests its own index, so at most one runs. For an index outside 0 to 3
            ' the box stays hidden and only the line-ending conversion at the end runs.
            If TabControl1.SelectedIndex = 0 Then
                Dim font_ As New System.Drawing.Font("ConsoleH", 7.2!)
                Dim font_duzy As New System.Drawing.Font("Courier New", 18)

                ' Only button 1 with its separator and button 5 stay visible. Button 5 is
                ' relabelled as the print command for the report about to be shown.
                ToolStripButton1.Visible = True
                ToolStripSeparator1.Visible = True
                ToolStripButton2.Visible = False
                ToolStripSeparator2.Visible = False
                ToolStripButton3.Visible = False
                ToolStripSeparator3.Visible = False
                ToolStripButton4.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripButton6.Visible = False
                ToolStripSeparator5.Visible = False

                ToolStripButton5.Visible = True
                ToolStripButton5.Text = "F5-Druk"

                RichTextBox1.Visible = True
                RichTextBox1.Location = New Point(34, 0)
                RichTextBox1.Size = New Size(666, 640)

                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                RichTextBox1.Focus()

                ' The padding below aligns columns by character count, so they line up only where
                ' every character of the font has the same width.
                RichTextBox1.Font = font_

                ' Assigning Text discards any earlier report. The two leading line ends put two
                ' blank lines above the title.
                RichTextBox1.Text = vbCr + vbCr
                RichTextBox1.AppendText("ZESTAWY" + vbCr)
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------" + vbCr)
                RichTextBox1.AppendText("Nazwisko                                 | Nr rej1   | Nr rej2   " + vbCr)
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------" + vbCr)
                ' Padding matches the rule line: a name filled to 41 characters sits under 41
                ' dashes, and "| " plus a number filled to 10 gives 11 characters under each
                ' 11-dash run. For example, a 5-character name gets Space(36).
                For i As Integer = 0 To DataGridView4.RowCount - 1
                    Dim naz = DataGridView4.Rows(i).Cells(0).Value
                    Dim rej1 = DataGridView4.Rows(i).Cells(1).Value
                    Dim rej2 = DataGridView4.Rows(i).Cells(2).Value
                    RichTextBox1.AppendText(naz + Space(41 - Len(naz)) + "| " + rej1 + Space(10 - Len(rej1)) + "| " + rej2 + Space(10 - Len(rej2)) + vbCr)
                Next
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------" + vbCr + vbCr)


                ' The caret is put back at the start, so the box opens on the title rather than
                ' the last row.
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
            End If
            If TabControl1.SelectedIndex = 1 Then
                Dim font_ As New System.Drawing.Font("ConsoleH", 7.2!)
                Dim font_duzy As New System.Drawing.Font("Courier New", 18)

                ToolStripButton1.Visible = True
                ToolStripSeparator1.Visible = True
                ToolStripButton2.Visible = False
                ToolStripSeparator2.Visible = False
                ToolStripButton3.Visible = False
                ToolStripSeparator3.Visible = False
                ToolStripButton4.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripButton6.Visible = False
                ToolStripSeparator5.Visible = False

                ToolStripButton5.Visible = True
                ToolStripButton5.Text = "F5-Druk"

                RichTextBox1.Visible = True
                RichTextBox1.Location = New Point(34, 0)
                RichTextBox1.Size = New Size(666, 640)

                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                RichTextBox1.Focus()

                RichTextBox1.Font = font_

                RichTextBox1.Text = vbCr + vbCr
                RichTextBox1.AppendText("LISTA KIEROWCÓW" + vbCr)
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------|-----------|----------------------------" + vbCr)
                RichTextBox1.AppendText("Nazwisko                                 | Dowód     | Paszport  | Badania   | Telefon                    " + vbCr)
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------|-----------|----------------------------" + vbCr)
                ' Names and the three document columns use the same 41 and 10 character widths as
                ' the sets list. The telephone is last and is not padded.
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    Dim naz = DataGridView1.Rows(i).Cells(0).Value
                    Dim dowod = DataGridView1.Rows(i).Cells(1).Value
                    Dim pasz = DataGridView1.Rows(i).Cells(2).Value
                    Dim badania = DataGridView1.Rows(i).Cells(3).Value
                    Dim telefon = DataGridView1.Rows(i).Cells(4).Value
                    RichTextBox1.AppendText(naz + Space(41 - Len(naz)) + "| " + dowod + Space(10 - Len(dowod)) + "| " + pasz + Space(10 - Len(pasz)) + "| " + badania + Space(10 - Len(badania)) + "| " + telefon + vbCr)
                Next
                RichTextBox1.AppendText("-----------------------------------------|-----------|-----------|-----------|----------------------------" + vbCr + vbCr)


                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
            End If
            If TabControl1.SelectedIndex = 2 Then
                ' This tab uses 7 points where the others use 7.2, and it has the widest table,
                ' with six columns.
                Dim font_ As New System.Drawing.Font("ConsoleH", 7!)
                Dim font_duzy As New System.Drawing.Font("Courier New", 18)

                ToolStripButton1.Visible = True
                ToolStripSeparator1.Visible = True
                ToolStripButton2.Visible = False
                ToolStripSeparator2.Visible = False
                ToolStripButton3.Visible = False
                ToolStripSeparator3.Visible = False
                ToolStripButton4.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripButton6.Visible = False
                ToolStripSeparator5.Visible = False

                ToolStripButton5.Visible = True
                ToolStripButton5.Text = "F5-Druk"

                RichTextBox1.Visible = True
                RichTextBox1.Location = New Point(34, 0)
                RichTextBox1.Size = New Size(666, 640)

                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                RichTextBox1.Focus()

                RichTextBox1.Font = font_

                RichTextBox1.Text = vbCr + vbCr
                RichTextBox1.AppendText("LISTA POJAZDÓW" + vbCr)
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------|---------------------" + vbCr)
                RichTextBox1.AppendText("Nr rej     | VIN                  | Ważność OC           | Przegląd techniczny  | Rodzaj naczepy       | EURO                " + vbCr)
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------|---------------------" + vbCr)

                For i As Integer = 0 To DataGridView2.RowCount - 1
                    ' Convert.ToString turns an empty or null cell into an empty string, so the
                    ' padding still produces a blank, aligned column.
                    Dim nr As String = Convert.ToString(DataGridView2.Rows(i).Cells(0).Value)
                    Dim vin As String = Convert.ToString(DataGridView2.Rows(i).Cells(1).Value)
                    Dim oc As String = Convert.ToString(DataGridView2.Rows(i).Cells(2).Value)
                    Dim przeglad As String = Convert.ToString(DataGridView2.Rows(i).Cells(3).Value)
                    Dim naczepa As String = Convert.ToString(DataGridView2.Rows(i).Cells(4).Value)
                    Dim ekologia As String = Convert.ToString(DataGridView2.Rows(i).Cells(5).Value)

                    ' Cutting to 20 characters keeps Space(21 - Len(...)) at one or more. A
                    ' 17-character VIN gets 4 spaces; a 25-character value is cut to 20 and gets
                    ' 1. The registration number is not cut and is filled to 11.
                    vin = Mid(vin, 1, 20)
                    oc = Mid(oc, 1, 20)
                    przeglad = Mid(przeglad, 1, 20)
                    naczepa = Mid(naczepa, 1, 20)

                    ' EURO is the last column, so it is appended without padding.
                    RichTextBox1.AppendText(nr + Space(11 - Len(nr)) + "| " + vin + Space(21 - Len(vin)) + "| " + oc + Space(21 - Len(oc)) + "| " + przeglad + Space(21 - Len(przeglad)) + "| " + naczepa + Space(21 - Len(naczepa)) + "| " + ekologia + vbCr)

                Next
                ' The closing rule ends with a single line end, where the sets and drivers lists
                ' add a blank line after theirs.
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------|---------------------" + vbCr)

                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0


            End If
            If TabControl1.SelectedIndex = 3 Then
                Dim font_ As New System.Drawing.Font("ConsoleH", 7.2!)
                Dim font_duzy As New System.Drawing.Font("Courier New", 18)

                ToolStripButton1.Visible = True
                ToolStripSeparator1.Visible = True
                ToolStripButton2.Visible = False
                ToolStripSeparator2.Visible = False
                ToolStripButton3.Visible = False
                ToolStripSeparator3.Visible = False
                ToolStripButton4.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripButton6.Visible = False
                ToolStripSeparator5.Visible = False

                ToolStripButton5.Visible = True
                ToolStripButton5.Text = "F5-Druk"

                RichTextBox1.Visible = True
                RichTextBox1.Location = New Point(34, 0)
                RichTextBox1.Size = New Size(666, 640)

                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                RichTextBox1.Focus()

                RichTextBox1.Font = font_

                RichTextBox1.Text = vbCr + vbCr
                RichTextBox1.AppendText("LISTA POJAZDÓW" + vbCr)
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------" + vbCr)
                RichTextBox1.AppendText("Nr rej     | VIN                  | Ważność OC           | Przegląd techniczny  | Rodzaj naczepy       " + vbCr)
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------" + vbCr)

                ' This table has the same layout as tab 2 but without the EURO column. Each row
                ' ends after the trailer-type column, and the value read into status is not
                ' printed.
                For i As Integer = 0 To DataGridView3.RowCount - 1
                    Dim nr As String = Convert.ToString(DataGridView3.Rows(i).Cells(0).Value)
                    Dim vin As String = Convert.ToString(DataGridView3.Rows(i).Cells(1).Value)
                    Dim oc As String = Convert.ToString(DataGridView3.Rows(i).Cells(2).Value)
                    Dim przeglad As String = Convert.ToString(DataGridView3.Rows(i).Cells(3).Value)
                    Dim naczepa As String = Convert.ToString(DataGridView3.Rows(i).Cells(4).Value)
                    Dim status As String = Convert.ToString(DataGridView3.Rows(i).Cells(5).Value)

                    vin = Mid(vin, 1, 20)
                    oc = Mid(oc, 1, 20)
                    przeglad = Mid(przeglad, 1, 20)
                    naczepa = Mid(naczepa, 1, 20)

                    RichTextBox1.AppendText(nr + Space(11 - Len(nr)) + "| " + vin + Space(21 - Len(vin)) + "| " + oc + Space(21 - Len(oc)) + "| " + przeglad + Space(21 - Len(przeglad)) + "| " + naczepa + Space(21 - Len(naczepa)) + vbCr)

                Next
                RichTextBox1.AppendText("-----------|----------------------|----------------------|----------------------|----------------------" + vbCr)

                ' The caret returns to the start here too, so the view opens at the title.
                RichTextBox1.SelectionStart = 0
                RichTextBox1.SelectionLength = 0
            End If
            ' Mono's RichTextBox breaks lines only at vbLf; with vbCr the list is one wrapped line
            ' on screen and in Lines.
            RichTextBox1.Text = RichTextBox1.Text.Replace(vbCr, vbLf)
        End If
    End Sub
End Class
