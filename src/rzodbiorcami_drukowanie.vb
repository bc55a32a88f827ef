' Shows the contractor catalogue from table zo on screen and prints it page by page. On Shown, the
' company name lines from firma and one fixed-width entry per zo row, ordered by odb, are appended
' to RichTextBox1. Printing is started by toolbar label 2 or F5. It picks the default printer and
' runs a PrintDocument whose PrintPage handler, druk_dokumentu, draws the same layout with
' Graphics.DrawString. FirstPoint carries the offset of the next zo row between PrintPage calls.
' Every query goes through the shared glowna.sql, myCommand and myReader, and each reader is
' closed before the next query runs.
Imports System.Drawing.Printing

Public Class rzodbiorcami_drukowanie
    Public rd_fak As String = ""      '– rabat dodatkowy na fakturze
    Public nrd_fak As String = ""      '– nr rabatu dodatkowego dla faktur
    ''' <summary>
    ''' Offset of the next zo row to print. It is untyped, so it holds an Object.
    ''' ToolStripLabel2_Click sets it to 0 before a job, and druk_dokumentu advances it at each page
    ''' break.
    ''' </summary>
    Public FirstPoint = 0
    ''' <summary>
    ''' Vertical drawing position on the current printed page, set back to 0 at the start of every
    ''' page.
    ''' </summary>
    Dim yPosition As Single = 0

    Private Sub rzodbiorcami_drukowanie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rzodbiorcami_drukowanie_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Each colour string is read as three 3-character fields at positions 1, 5 and 9, taken as
        ' red, green and blue. Each field is converted implicitly to an integer.
        Me.BackColor = Color.FromArgb(Mid(glowna.kolor1, 1, 3), Mid(glowna.kolor1, 5, 3), Mid(glowna.kolor1, 9, 3))
        ToolStrip1.BackColor = Color.FromArgb(Mid(glowna.kolor3, 1, 3), Mid(glowna.kolor3, 5, 3), Mid(glowna.kolor3, 9, 3))
        Dim czcionka, czcionka_tytulu As Font
        ' Declared as Object so that database values and strings can be joined and measured with
        ' Len through late binding.
        Dim nodb, nodb1, nodb2, nodb3, nodb4, kod_pocztowy, miejscowosc, ulica, nip, konto, bank, tel As Object
        czcionka = New Font("ConsoleH", 8)
        czcionka_tytulu = New Font("Courier New", 18)

        Dim kod_odb, nazwa, nazwa2 As Object
        Dim i As Short

        '---------------------------------------
        ' dane firmy
        glowna.sql = "select nodb,nodb1,nodb2,nodb3,nodb4 from firma;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myReader = glowna.myCommand.ExecuteReader
        ' If firma has several rows, only the last row's values are kept. If it has none, the
        ' variables stay Nothing, Len gives 0 and only the first line is appended, empty.
        While glowna.myReader.Read
            nodb = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))
            nodb1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1"))
            nodb2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb2"))
            nodb3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb3"))
            nodb4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb4"))

        End While
        glowna.myReader.Close()
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoKeyboard
        RichTextBox1.Font = czcionka

        RichTextBox1.Text = vbCr
        RichTextBox1.AppendText(nodb + Chr(13))
        ' Blank optional name lines are skipped, so the heading holds one to five company lines.
        If Len(nodb1) > 0 Then
            RichTextBox1.AppendText(nodb1 + Chr(13))
        End If
        If Len(nodb2) > 0 Then
            RichTextBox1.AppendText(nodb2 + Chr(13))
        End If
        If Len(nodb3) > 0 Then
            RichTextBox1.AppendText(nodb3 + Chr(13))
        End If
        If Len(nodb4) > 0 Then
            RichTextBox1.AppendText(nodb4 + Chr(13))
        End If

        '-----------------------------------------------
        RichTextBox1.AppendText(vbCr)
        RichTextBox1.SelectionFont = czcionka_tytulu
        RichTextBox1.AppendText("KATALOG KONTRAHENTÓW" & Space(28) & "DATA " & Format(Now, "dd.MM.yyyy") & vbCr)
        RichTextBox1.AppendText(vbCr & "______________________________________________________________________________________________________________________________" & vbCr)
        RichTextBox1.AppendText("  LP|KOD     |NAZWA                                             |KOD p.|MIEJSCOWOŚĆ         |ULICA                    " & vbCr)
        RichTextBox1.AppendText("______________________________________________________________________________________________________________________________" & vbCr)

        ' i numbers the rows for the LP column, starting at 1.
        i = 0
        glowna.sql = "select * from `zo` order by odb;"
        glowna.myCommand.CommandText = glowna.sql
        glowna.myReader = glowna.myCommand.ExecuteReader
        Try
            While glowna.myReader.Read
                i += 1
                kod_odb = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("odb")))
                nazwa = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb")))
                nazwa2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1")))
                kod_pocztowy = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb")))
                ' The name, town and street are cut to 49, 20 and 25 characters so their padding can
                ' never go negative.
                nazwa = Mid(nazwa, 1, 49)
                miejscowosc = Mid(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))), 1, 20)
                ulica = Mid(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb"))), 1, 25)
                'ponizej
                nip = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon")))
                bank = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb")))
                konto = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo")))
                tel = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tel")))

                ' Columns are fixed width, padded with Space(width - Len). For example, i = 7 gives "
                ' 7". The code and postal code fit their columns of 8 and 6 as zo holds them.
                RichTextBox1.AppendText(Space(4 - Len(Convert.ToString(i))) & Convert.ToString(i) & " " & kod_odb & Space(8 - Len(kod_odb)) & " " & nazwa & Space(49 - Len(nazwa)) & "  " & kod_pocztowy & Space(6 - Len(kod_pocztowy)) & " " & miejscowosc & Space(20 - Len(miejscowosc)) & " " & ulica & Space(25 - Len(ulica)) & " " & vbCr)

                ' Space(14) puts the second name under the NAZWA column: LP 4 + space 1 + KOD 8 +
                ' space 1 = 14.
                If Len(nazwa2) > 0 Then
                    RichTextBox1.AppendText(Space(14) & nazwa2 & vbCr)
                End If
                ' The NIP value is padded to 17 characters, the phone to 23 and the bank to 31, so
                ' the account number starts at the same column on every row. For example, a
                ' 10-character NIP is followed by 7 spaces before "tel. ".
                RichTextBox1.AppendText(Space(14) & "NIP " & nip & Space(17 - Len(nip)) & "tel. " & tel & Space(23 - Len(tel)) & bank & Space(31 - Len(bank)) & konto & vbCr)
            End While
        Finally
            ' Finally closes the reader even when a column lookup throws, so the shared myCommand
            ' can run the next query.
            glowna.myReader.Close()
        End Try
        RichTextBox1.AppendText("______________________________________________________________________________________________________________________________" & vbCr)

        ' The caret is moved to the start so the view opens at the top of the list.
        ' Mono's RichTextBox breaks lines only at vbLf; with vbCr the listing is one wrapped line
        ' on screen and in Lines.
        RichTextBox1.Text = RichTextBox1.Text.Replace(vbCr, vbLf)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyData includes modifier keys, so only a plain F5 starts printing here.
    ''' </summary>
    Private Sub rzodbiorcami_drukowanie_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.F5 Then
            ToolStripLabel2_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click

        ' The modal _okno_ dialog is shown first, and printing begins only after it closes.
        _okno_.Label1.Text = "Przygotuj drukarke"
        _okno_.ShowDialog()
        ' Without this reset, a second print in the same session would start at the row where the
        ' previous job stopped.
        FirstPoint = 0
        Dim drkprnt As New PrintDocument
        AddHandler drkprnt.PrintPage, AddressOf druk_dokumentu
        ' Each installed printer is tried in turn until one reports itself as the default. Setting
        ' the loop variable to Count - 1 makes that pass the last one. If no printer is the
        ' default, the last installed printer stays selected.
        For liczba_drukarek = 0 To PrinterSettings.InstalledPrinters.Count - 1
            drkprnt.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters.Item(liczba_drukarek).ToString
            If drkprnt.PrinterSettings.IsDefaultPrinter Then
                drkprnt.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters.Item(liczba_drukarek).ToString
                liczba_drukarek = PrinterSettings.InstalledPrinters.Count - 1
            End If
        Next
        Try

            ' Print raises PrintPage, which calls druk_dokumentu again for each page while it sets
            ' HasMorePages to True. Any exception from the job is shown in a message box.
            drkprnt.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        ' KeyCode ignores modifiers, so Shift+F5 or Ctrl+F5 also prints from the text box, unlike
        ' the form-level handler.
        If e.KeyCode = Keys.F5 Then
            ToolStripLabel2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Draws one printed page. It reads the company lines, draws the heading only when FirstPoint
    ''' is 0, and then reads up to 50 zo rows starting at FirstPoint. It draws each row as one or
    ''' two lines plus a NIP line, 16 units apart. Once a row ends below 1080, it records the next
    ''' offset in FirstPoint and asks for another page.
    ''' </summary>
    Private Sub druk_dokumentu(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim kod_pocztowy, miejscowosc, ulica, nip, konto, sp, bank, tel As Object
        Using czcionka As Font = New Font("ConsoleH", 7)

            Dim nodb, nodb1, nodb2, nodb3, nodb4 As Object

            Dim i As Short

            Dim Y2 As Single

            ' h counts the rows already printed across pages and becomes the next FirstPoint.
            Dim h As Integer = FirstPoint
            Dim kod_odb, nazwa, nazwa2 As Object
            Dim e2 As Single
            ' e2 is the fixed left margin for every line.
            e2 = 10
            Using czcionka_tytulu As Font = New Font("Courier New", 16)
                ' Y2 is the line spacing used for every step down the page.
                Y2 = 16
                glowna.sql = "select nodb,nodb1,nodb2,nodb3,nodb4,kodb,modb,uodb from firma;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myReader = glowna.myCommand.ExecuteReader
                While glowna.myReader.Read
                    nodb = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))
                    nodb1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1"))
                    nodb2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb2"))
                    nodb3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb3"))
                    nodb4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb4"))
                End While
                glowna.myReader.Close()
                ' Each page starts drawing at the top edge. On pages after the first, the first
                ' row lands at 16.
                yPosition = 0

                ' Write headers: 
                If FirstPoint = 0 Then

                    sp = nodb
                    e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())

                    If Len(nodb1) > 0 Then
                        yPosition = yPosition + Y2
                        sp = nodb1
                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    End If
                    If Len(nodb2) > 0 Then
                        yPosition = yPosition + Y2
                        sp = nodb2
                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    End If

                    If Len(nodb3) > 0 Then
                        yPosition = yPosition + Y2
                        sp = nodb3
                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    End If

                    If Len(nodb4) > 0 Then
                        yPosition = yPosition + Y2
                        sp = nodb4
                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    End If

                    yPosition = yPosition + Y2 + Y2
                    sp = "KATALOG KONTRAHENTÓW" & Space(20) & "DATA " & Format(Now, "dd.MM.yyyy")
                    e.Graphics.DrawString(sp, czcionka_tytulu, Brushes.Black, e2, yPosition, New StringFormat())
                    yPosition = yPosition + Y2 + Y2
                    sp = "______________________________________________________________________________________________________________________________"
                    e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    ' The +3 and -7 steps set the rules close around the column header. With all
                    ' four extra company lines, the title sits at 96, the first rule at 128, the
                    ' column header at 147 and the second rule at 156.
                    yPosition = yPosition + Y2 + 3
                    sp = "  LP|KOD     |NAZWA                                             |KOD p.|MIEJSCOWOŚĆ         |ULICA                    "
                    e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                    yPosition = yPosition + Y2 - 7
                    sp = "______________________________________________________________________________________________________________________________"
                    e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())

                End If

                ' Write detail rows: 

                glowna.sql = "select count(*) from `zo` ;"
                glowna.myCommand.CommandText = glowna.sql
                ' ExecuteScalar returns an Object, so this comparison is late-bound. When the
                ' offset is beyond the row count, the page ends with nothing more drawn and the
                ' job stops.
                If FirstPoint > glowna.myCommand.ExecuteScalar Then
                    e.HasMorePages = False

                    Exit Sub
                End If

                ' Starting i at the offset keeps the LP numbering continuous across pages. For
                ' example, on a page that starts at offset 29, the first row is numbered 30.
                i = FirstPoint  ' pierwsza pozycja
                ' MySQL-style LIMIT offset,count reads at most 50 rows from the current offset, in
                ' the same odb order as the screen listing.
                glowna.sql = "select * from `zo` order by odb limit " & Convert.ToString(FirstPoint) & ",50 ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myReader = glowna.myCommand.ExecuteReader
                Try
                    While glowna.myReader.Read
                        i += 1
                        kod_odb = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("odb")))
                        nazwa = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb")))
                        nazwa2 = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1")))
                        kod_pocztowy = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb")))
                        nazwa = Mid(nazwa, 1, 49)
                        miejscowosc = Mid(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))), 1, 20)
                        ulica = Mid(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb"))), 1, 25)
                        'ponizej
                        nip = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon")))
                        bank = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb")))
                        konto = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo")))
                        tel = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tel")))
                        yPosition = yPosition + Y2
                        sp = Space(4 - Len(Convert.ToString(i))) & Convert.ToString(i) & " " & kod_odb & Space(8 - Len(kod_odb)) & " " & nazwa & Space(49 - Len(nazwa)) & "  " & kod_pocztowy & Space(6 - Len(kod_pocztowy)) & " " & miejscowosc & Space(20 - Len(miejscowosc)) & " " & ulica & Space(25 - Len(ulica)) & " "

                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())

                        If Len(nazwa2) > 0 Then
                            yPosition = yPosition + Y2
                            sp = Space(14) + nazwa2
                            e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())
                        End If
                        yPosition = yPosition + Y2
                        sp = Space(14) & "NIP " & nip & Space(17 - Len(nip)) & "tel. " & tel & Space(23 - Len(tel)) & bank & Space(31 - Len(bank)) & konto & vbCr
                        e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())

                        h = h + 1

                        ' Example: after a full heading, rows without a second name add 32 each.
                        ' After 28 rows the position is 156 + 28 × 32 = 1052. The 29th row reaches
                        ' 1084, so the first page holds 29 rows and FirstPoint becomes 29. Later
                        ' pages start at 0, so they break after 34 rows (34 × 32 = 1088).
                        If yPosition > 1080 Then
                            e.HasMorePages = True
                            FirstPoint = h  ' zapamietujemy pozycje gdzie koniec wyrdruku
                            glowna.myReader.Close()
                            Exit Sub
                        End If
                        ' HasMorePages is cleared after each row that stays above the limit, so
                        ' the job ends once the loop runs out of rows without crossing it.
                        e.HasMorePages = False
                    End While
                Finally
                    glowna.myReader.Close()
                End Try
                ' The closing rule is drawn 9 units below the last row on a page that did not
                ' break.
                yPosition = yPosition + Y2 - 7
                sp = "______________________________________________________________________________________________________________________________"
                e.Graphics.DrawString(sp, czcionka, Brushes.Black, e2, yPosition, New StringFormat())

                e.Graphics.ResetTransform()

            End Using
        End Using
    End Sub


End Class
