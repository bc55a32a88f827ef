' Drives a three-step history report on the form using a single toolbar button. When no list is
' shown and tab 0 is not selected, the first press opens a date panel prefilled with a three-week
' range. The next press hides that panel and builds a fixed-width text list in RichTextBox1 from
' table zt for the row selected on the current tab. A press while that list is visible prints it
' through druk_f9 on the default printer. The SQL text, command and reader all live on glowna, so
' every query step must set its own parameters and close the reader before the handler returns.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb 'dla ACCESS

Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' And evaluates both sides. With tab 0 selected or a list shown this falls through to
        ' Else, which only prints if a list is already open.
        If Panel5.Visible = False And RichTextBox1.Visible = False And Not TabControl1.SelectedIndex = 0 Then
            ' The start box gets today minus three weeks (21 days) and the end box gets today,
            ' both as dd.MM.yyyy text, so a second press without edits lists the last three weeks.
            TextBox51.Text = Format(DateAdd("ww", -3, Now()), "dd.MM.yyyy")
            TextBox52.Text = Format(Now(), "dd.MM.yyyy")
            ' The panel takes the same location and size as the list box, so the date selection
            ' and the later report occupy the same area and replace each other on screen.
            Panel5.Location = New Point(34, 0)
            Panel5.Size = New Size(666, 640)
            Panel5.Visible = True 'pokaz panel selekcja dat
            ' The caret goes to the start of the start-date box with nothing selected, so typing
            ' edits the prefilled date instead of replacing it.
            TextBox51.Focus()
            TextBox51.SelectionStart = 0
            TextBox51.SelectionLength = 0
        Else
            ' Hiding the panel here means the dates typed into TextBox51 and TextBox52 stay in
            ' place but the panel disappears both before printing and before a list is built.
            Panel5.Visible = False
            If RichTextBox1.Visible = True Then
                _okno_.Label1.Text = "Przygotuj drukarke"
                ' ShowDialog blocks until the prompt window is closed, so printing starts only
                ' after the user confirms the printer is ready.
                _okno_.ShowDialog()
                ' These form fields are reset to zero (and the totals to "0") before a new
                ' PrintDocument is created, so each print press starts from the same initial
                ' values rather than those left by an earlier run.
                FirstPoint = 0
                FirstPoint2 = 0
                lp = 0

                gdzie_wydruk = 0
                wartosc_razem = "0"
                wartosc_netto = "0"
                wartosc_zakupu = "0"
                ' A fresh PrintDocument is created on each press, and druk_f9 is attached as its
                ' PrintPage handler, which renders each page.
                Dim printJob As New System.Drawing.Printing.PrintDocument
                AddHandler printJob.PrintPage, AddressOf druk_f9
                Dim X As Integer
                ' Each installed printer name is tried in turn until the settings report it as the
                ' default. Setting X to the last index makes Next end the loop. If none reports as
                ' default, the last printer tried stays selected. With no printers installed, the
                ' loop body never runs.
                For X = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                    printJob.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(X).ToString
                    If printJob.PrinterSettings.IsDefaultPrinter = True Then
                        printJob.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(X).ToString
                        X = Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                    End If
                Next X
                ' Print failures, such as an invalid or offline printer, are caught here and shown
                ' as a message box, so the form stays open and the list remains on screen.
                Try
                    printJob.Print()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Else
                ' Tab 1 lists the routes of the driver whose name is in the first cell of the
                ' current DataGridView1 row. If this tab has no current row, none of the three
                ' branches runs and only the panel is hidden.
                If TabControl1.SelectedIndex = 1 And DataGridView1.CurrentRow IsNot Nothing Then
                    Dim font1 As New Font("ConsoleH", 7)
                    Dim font2 As New Font("Courier New", 18)
                    ' Only button 1 and this button stay on the toolbar, and this button is
                    ' relabelled for printing. Since RichTextBox1 becomes visible below, the next
                    ' press takes the print path.
                    ToolStripButton1.Visible = True
                    ToolStripSeparator1.Visible = True

                    ToolStripButton2.Visible = False
                    ToolStripSeparator2.Visible = False
                    ToolStripButton3.Visible = False
                    ToolStripSeparator3.Visible = False
                    ToolStripButton4.Visible = False
                    ToolStripSeparator4.Visible = False
                    ToolStripButton5.Visible = False
                    ToolStripSeparator5.Visible = False
                    ToolStripButton6.Visible = True
                    ToolStripButton6.Text = "F5-Druk"

                    ' The list box is moved over the same area the date panel used and gets focus,
                    ' so the keyboard works in the report straight away.
                    RichTextBox1.Visible = True
                    RichTextBox1.Location = New Point(34, 0)
                    RichTextBox1.Size = New Size(666, 640)
                    RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                    RichTextBox1.Focus()
                    RichTextBox1.Font = font1
                    ' Assigning Text instead of appending clears any earlier report and leaves two
                    ' empty lines at the top.
                    RichTextBox1.Text = vbCr & vbCr
                    ' The If above needs a selected row, because CurrentRow is Nothing when the
                    ' grid has no rows.
                    RichTextBox1.AppendText("KIEROWCA: " + DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value + vbCr)
                    RichTextBox1.AppendText("Dowód: " & TextBox4.Text & "   Paszport: " & TextBox5.Text & "   Telefon: " & TextBox6.Text & vbCr)
                    ' With an empty condition and Nothing dates, the query has no date filter.
                    ' Both boxes must contain text for filtering to apply, so filling only one of
                    ' them lists every date.
                    Dim warunek_daty As String = " "
                    Dim dataOd As Object = Nothing
                    Dim dataDo As Object = Nothing
                    ' The header shows the range exactly as typed, while the query gets the values
                    ' converted by glowna.txt_to_date.
                    If Len(TextBox51.Text) > 0 And Len(TextBox52.Text) > 0 Then
                        RichTextBox1.AppendText("Data: " & TextBox51.Text & " - " & TextBox52.Text & vbCr)
                        dataOd = glowna.txt_to_date(TextBox51.Text)
                        dataDo = glowna.txt_to_date(TextBox52.Text)
                        warunek_daty = " and data between @data_od and @data_do "
                    End If

                    RichTextBox1.AppendText(vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------|-----------" & vbCr)
                    RichTextBox1.AppendText("Data       | Załadunek                                | Rozładunek                               | Nr rej1   | Nr rej2   " & vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------|-----------" & vbCr)
                    Dim lp As Int16 = 0
                    ' Both date parameters are added even when warunek_daty is blank, and in that
                    ' case the SQL simply ignores them. The rows come back in date order, which is
                    ' the order the table prints in.
                    glowna.sql = "select * from zt where kierowca=@kierowca " & warunek_daty & " order by data ;"
                    glowna.myCommand.CommandText = glowna.sql
                    ' glowna.myCommand is shared, so parameters left by any earlier query are
                    ' removed before the ones for this query are added.
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@kierowca", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value)
                    glowna.myCommand.Parameters.AddWithValue("@data_od", dataOd)
                    glowna.myCommand.Parameters.AddWithValue("@data_do", dataDo)
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    ' Once ExecuteReader has run, the parameters are no longer needed, and
                    ' clearing them leaves the shared command empty for the next caller.
                    glowna.myCommand.Parameters.Clear()
                    ' Each row becomes one line of fixed-width columns. Column widths come from
                    ' the dash header: 11 characters for the date, then 42 between pipes for each
                    ' place, then 11 for each registration.
                    While glowna.myReader.Read
                        Dim rejestr1, rejestr2, kod1, kraj1, nipkraj1, miejsc1, zaladunek, kod2, kraj2, nipkraj2, miejsc2, rozladunek As String
                        rejestr1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                        rejestr2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                        kod1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                        miejsc1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                        nipkraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                        kraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                        ' The loading place joins the four fields with spaces and is cut to 40
                        ' characters, so the Space(41 - Len) padding below always gets at least 1.
                        ' A 25-character place gets 16 spaces and fills 41.
                        zaladunek = Mid(nipkraj1 & " " & kraj1 & " " & kod1 & " " & miejsc1, 1, 40)

                        kod2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                        miejsc2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                        nipkraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                        kraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                        rozladunek = Mid(nipkraj2 & " " & kraj2 & " " & kod2 & " " & miejsc2, 1, 40)
                        Dim data1 As String = ""
                        ' The date is read as MySqlDateTime instead of DateTime so that a zero
                        ' date stored in MySQL can be read without raising an exception.
                        Dim data_z_bazy As MySql.Data.Types.MySqlDateTime = glowna.myReader.GetMySqlDateTime("data")
                        ' An invalid or zero date leaves data1 empty, so the date column prints as
                        ' 11 spaces and the table stays aligned.
                        If data_z_bazy.IsValidDateTime = True Then
                            data1 = Format(data_z_bazy.GetDateTime, "dd.MM.yyyy")
                        End If
                        lp = lp + 1
                        ' The Mid limits keep every Space argument zero or above, because Space
                        ' throws on a negative length. A formatted date is 10 characters, which
                        ' gives 1 padding space. Registrations longer than 10 characters are
                        ' truncated.
                        data1 = Mid(data1, 1, 11)
                        rejestr1 = Mid(rejestr1, 1, 10)
                        rejestr2 = Mid(rejestr2, 1, 10)

                        ' The row is data1 padded to 11, then a pipe and a space followed by the
                        ' places padded to 41, then the registrations padded to 10. This
                        ' reproduces the 11/42/42/11/11 widths of the header lines.
                        RichTextBox1.AppendText(data1 & Space(11 - Len(data1)) & "| " & zaladunek & Space(41 - Len(zaladunek)) & _
                        "| " & rozladunek & Space(41 - Len(rozladunek)) & _
                        "| " & rejestr1 & Space(10 - Len(rejestr1)) & "| " & rejestr2 & Space(10 - Len(rejestr2)) & vbCr)
                    End While
                    ' The reader must be closed before the shared connection can run another
                    ' command, and before glowna.myReader is reused elsewhere.
                    glowna.myReader.Close()
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------|-----------" & vbCr & vbCr)
                    ' Putting the caret at position 0 with an empty selection shows the report
                    ' from its top instead of its last appended line.
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = 0
                End If
                ' Tab 2 lists routes where the vehicle selected in DataGridView2 appears as
                ' nr_rej1. The layout follows tab 1, except that the last column is the driver
                ' instead of the two registrations.
                If TabControl1.SelectedIndex = 2 And DataGridView2.CurrentRow IsNot Nothing Then
                    Dim font1 As New Font("ConsoleH", 7)
                    Dim font2 As New Font("Courier New", 18)
                    ToolStripButton1.Visible = True
                    ToolStripSeparator1.Visible = True

                    ToolStripButton2.Visible = False
                    ToolStripSeparator2.Visible = False
                    ToolStripButton3.Visible = False
                    ToolStripSeparator3.Visible = False
                    ToolStripButton4.Visible = False
                    ToolStripSeparator4.Visible = False
                    ToolStripButton5.Visible = False
                    ToolStripSeparator5.Visible = False
                    ToolStripButton6.Visible = True
                    ToolStripButton6.Text = "F5-Druk"

                    RichTextBox1.Visible = True
                    RichTextBox1.Location = New Point(34, 0)
                    RichTextBox1.Size = New Size(666, 640)
                    RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                    RichTextBox1.Focus()
                    RichTextBox1.Font = font1
                    RichTextBox1.Text = vbCr & vbCr
                    ' The vehicle header joins the grid value with +, and the VIN comes from
                    ' TextBox32, the tab 2 detail field.
                    RichTextBox1.AppendText("Pojazd: " + DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value)
                    RichTextBox1.AppendText("   VIN: " & TextBox32.Text & vbCr)
                    Dim warunek_daty As String = " "
                    Dim dataOd As Object = Nothing
                    Dim dataDo As Object = Nothing
                    If Len(TextBox51.Text) > 0 And Len(TextBox52.Text) > 0 Then
                        RichTextBox1.AppendText("Data: " & TextBox51.Text & " - " & TextBox52.Text & vbCr)
                        dataOd = glowna.txt_to_date(TextBox51.Text)
                        dataDo = glowna.txt_to_date(TextBox52.Text)
                        warunek_daty = " and data between @data_od and @data_do "
                    End If

                    RichTextBox1.AppendText(vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------------------" & vbCr)
                    RichTextBox1.AppendText("Data       | Załadunek                                | Rozładunek                               | Kierowca              " & vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------------------" & vbCr)
                    Dim lp As Int16 = 0
                    ' This query filters by nr_rej1, whereas the tab 3 query filters by nr_rej2,
                    ' so the same vehicle can appear in either history depending on its position
                    ' on a route.
                    glowna.sql = "select * from zt where nr_rej1=@nr_rej " & warunek_daty & " order by data ;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@nr_rej", DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(0).Value)
                    glowna.myCommand.Parameters.AddWithValue("@data_od", dataOd)
                    glowna.myCommand.Parameters.AddWithValue("@data_do", dataDo)
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    glowna.myCommand.Parameters.Clear()
                    While glowna.myReader.Read
                        Dim rejestr1, rejestr2, kod1, kraj1, nipkraj1, miejsc1, zaladunek, kod2, kraj2, nipkraj2, miejsc2, rozladunek, kierowca As String
                        kierowca = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                        rejestr1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                        rejestr2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                        kod1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                        miejsc1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                        nipkraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                        kraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                        zaladunek = Mid(nipkraj1 & " " & kraj1 & " " & kod1 & " " & miejsc1, 1, 40)

                        kod2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                        miejsc2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                        nipkraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                        kraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                        rozladunek = Mid(nipkraj2 & " " & kraj2 & " " & kod2 & " " & miejsc2, 1, 40)
                        Dim data1 As String = ""
                        Dim data_z_bazy As MySql.Data.Types.MySqlDateTime = glowna.myReader.GetMySqlDateTime("data")
                        If data_z_bazy.IsValidDateTime = True Then
                            data1 = Format(data_z_bazy.GetDateTime, "dd.MM.yyyy")
                        End If
                        lp = lp + 1
                        data1 = Mid(data1, 1, 11)
                        rejestr1 = Mid(rejestr1, 1, 10)
                        rejestr2 = Mid(rejestr2, 1, 10)
                        ' The driver is the last column, so it is only cut to 21 characters and
                        ' not padded. Nothing follows it that would need alignment.
                        kierowca = Mid(kierowca, 1, 21)
                        ' The row layout matches tab 1 up to the third pipe, and then it ends with
                        ' the driver name.
                        RichTextBox1.AppendText(data1 & Space(11 - Len(data1)) & "| " & zaladunek & Space(41 - Len(zaladunek)) & _
                        "| " & rozladunek & Space(41 - Len(rozladunek)) & _
                        "| " & kierowca & vbCr)
                    End While
                    glowna.myReader.Close()
                    ' The closing line runs the dashes past the header width, so the open-ended
                    ' driver column is still underlined when names are shorter than 21 characters.
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------------------------------" & vbCr & vbCr)
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = 0
                End If
                ' Tab 3 repeats the tab 2 report for the vehicle selected in DataGridView3. Its
                ' header takes the VIN from TextBox42.
                If TabControl1.SelectedIndex = 3 And DataGridView3.CurrentRow IsNot Nothing Then
                    Dim font1 As New Font("ConsoleH", 7)
                    Dim font2 As New Font("Courier New", 18)
                    ToolStripButton1.Visible = True
                    ToolStripSeparator1.Visible = True

                    ToolStripButton2.Visible = False
                    ToolStripSeparator2.Visible = False
                    ToolStripButton3.Visible = False
                    ToolStripSeparator3.Visible = False
                    ToolStripButton4.Visible = False
                    ToolStripSeparator4.Visible = False
                    ToolStripButton5.Visible = False
                    ToolStripSeparator5.Visible = False
                    ToolStripButton6.Visible = True
                    ToolStripButton6.Text = "F5-Druk"

                    RichTextBox1.Visible = True
                    RichTextBox1.Location = New Point(34, 0)
                    RichTextBox1.Size = New Size(666, 640)
                    RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
                    RichTextBox1.Focus()
                    RichTextBox1.Font = font1
                    RichTextBox1.Text = vbCr & vbCr
                    RichTextBox1.AppendText("Pojazd: " + DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value)
                    RichTextBox1.AppendText("   VIN: " & TextBox42.Text & vbCr)
                    Dim warunek_daty As String = " "
                    Dim dataOd As Object = Nothing
                    Dim dataDo As Object = Nothing
                    If Len(TextBox51.Text) > 0 And Len(TextBox52.Text) > 0 Then
                        RichTextBox1.AppendText("Data: " & TextBox51.Text & " - " & TextBox52.Text & vbCr)
                        dataOd = glowna.txt_to_date(TextBox51.Text)
                        dataDo = glowna.txt_to_date(TextBox52.Text)
                        warunek_daty = " and data between @data_od and @data_do "
                    End If

                    RichTextBox1.AppendText(vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------------------" & vbCr)
                    RichTextBox1.AppendText("Data       | Załadunek                                | Rozładunek                               | Kierowca              " & vbCr)
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------|-----------------------" & vbCr)
                    Dim lp As Int16 = 0
                    ' This filters by nr_rej2, so the list shows routes where the selected vehicle
                    ' was the second registration.
                    glowna.sql = "select * from zt where nr_rej2=@nr_rej " & warunek_daty & " order by data ;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@nr_rej", DataGridView3.Rows(DataGridView3.CurrentRow.Index).Cells(0).Value)
                    glowna.myCommand.Parameters.AddWithValue("@data_od", dataOd)
                    glowna.myCommand.Parameters.AddWithValue("@data_do", dataDo)
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    glowna.myCommand.Parameters.Clear()
                    While glowna.myReader.Read
                        Dim rejestr1, rejestr2, kod1, kraj1, nipkraj1, miejsc1, zaladunek, kod2, kraj2, nipkraj2, miejsc2, rozladunek, kierowca As String
                        kierowca = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                        rejestr1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                        rejestr2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                        kod1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                        miejsc1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                        nipkraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                        kraj1 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                        zaladunek = Mid(nipkraj1 & " " & kraj1 & " " & kod1 & " " & miejsc1, 1, 40)

                        kod2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                        miejsc2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                        nipkraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                        kraj2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                        rozladunek = Mid(nipkraj2 & " " & kraj2 & " " & kod2 & " " & miejsc2, 1, 40)
                        Dim data1 As String = ""
                        Dim data_z_bazy As MySql.Data.Types.MySqlDateTime = glowna.myReader.GetMySqlDateTime("data")
                        If data_z_bazy.IsValidDateTime = True Then
                            data1 = Format(data_z_bazy.GetDateTime, "dd.MM.yyyy")
                        End If
                        lp = lp + 1
                        data1 = Mid(data1, 1, 11)
                        rejestr1 = Mid(rejestr1, 1, 10)
                        rejestr2 = Mid(rejestr2, 1, 10)
                        kierowca = Mid(kierowca, 1, 21)
                        ' Rows use the same padding arithmetic as the tab 2 report, so a
                        ' 40-character place gets exactly 1 trailing space before the next pipe.
                        RichTextBox1.AppendText(data1 & Space(11 - Len(data1)) & "| " & zaladunek & Space(41 - Len(zaladunek)) & _
                        "| " & rozladunek & Space(41 - Len(rozladunek)) & _
                        "| " & kierowca & vbCr)
                    End While
                    ' Closing the reader here, as in the other two branches, leaves the shared
                    ' reader free before the line-ending replacement below and before any later
                    ' query.
                    glowna.myReader.Close()
                    RichTextBox1.AppendText("-----------|------------------------------------------|------------------------------------------------------------------" & vbCr & vbCr)
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = 0
                End If
                ' Mono's RichTextBox breaks lines only at vbLf; with vbCr the list is one wrapped line
                ' on screen and in Lines.
                RichTextBox1.Text = RichTextBox1.Text.Replace(vbCr, vbLf)
            End If
        End If
    End Sub

End Class
