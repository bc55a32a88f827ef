' Builds and prints a report of transport records. A filter panel takes a surname, two
' vehicle-number fragments (nr_rej1, nr_rej2), an nodb text, an nodb1 text and a date range.
' Button1_Click queries the firma and zt tables through the shared command and reader on glowna,
' then writes a fixed-width text listing into RichTextBox1, grouped under month headings. Key
' handlers move focus through the filter fields in a fixed order, and PageDown from any of them
' runs the report, as does Enter on the last date. Printing replays RichTextBox1's lines page by
' page: ToolStripButton2_Click resets the shared cursor state, and druk_f5_v2 resumes from lp on
' each PrintPage call.
Imports System.Drawing.Printing
Imports MySql.Data.Types

Public Class raport_kierowcow
    ''' <summary>
    ''' Set once the printer has broken the page before a line starting "Zlecenia transportu". On
    ''' the next PrintPage call that same line is printed instead of breaking again. Reset in
    ''' ToolStripButton2_Click.
    ''' </summary>
    Dim byly_zlecenia As Boolean = False

    Public FirstPoint = 0
    Public FirstPoint2 = 0
    ''' <summary>
    ''' Vertical pen position on the current page. It is reset to 0 at the start of every PrintPage
    ''' call and whenever a page break is requested.
    ''' </summary>
    Dim yPosition As Single = 0
    ''' <summary>
    ''' Index of the next RichTextBox1 line to print. It survives across PrintPage calls so each
    ''' page continues where the previous one stopped, and it must be reset to 0 before a new print
    ''' job.
    ''' </summary>
    Dim lp As Short = 0
    Dim gdzie_wydruk As Short = 0

    Private Sub raport_kierowcow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub raport_kierowcow_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Every showing returns to the filter panel and discards the previous listing.
        GroupBox1.Visible = True
        RichTextBox1.Visible = False
        RichTextBox1.Clear()
        ' The background colour comes from glowna.kolor1, read as three 3-character numbers at
        ' positions 1, 5 and 9. A value shaped like "255,128,000" gives red 255, green 128 and
        ' blue 0. The characters at positions 4 and 8 are skipped, and CInt fails if any group is
        ' not numeric.
        Me.BackColor = System.Drawing.Color.FromArgb(CInt(Mid(WindowsApplication1.glowna.kolor1, 1, 3)), CInt(Mid(WindowsApplication1.glowna.kolor1, 5, 3)), CInt(Mid(WindowsApplication1.glowna.kolor1, 9, 3)))

        ' All text filters start empty, which in Button1_Click means their SQL clauses are left
        ' out.
        ComboBox3.Text = ""
        ComboBox3.Items.Clear()
        ComboBox2.Text = ""
        ComboBox2.Items.Clear()
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox5.Text = ""

        ' The default range runs from January 1 of the current year to today, both as dd.MM.yyyy
        ' text that glowna.txt_to_date converts later.
        TextBox8.Text = "01.01." & Format(Now, "yyyy")

        TextBox9.Text = Format(Now, "dd.MM.yyyy")
        ComboBox3.Focus()
    End Sub
    Private Sub raport_kierowcow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub
    Private Sub ComboBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        ' Enter or Tab moves on to TextBox2 and empties the suggestion list, keeping only the
        ' typed text.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
            ComboBox3.Items.Clear()
        End If
        ' PageDown runs the report at once; each filter field's handler repeats this check.
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up And ComboBox3.DroppedDown = False Then
        End If
        If e.KeyData = Keys.Down And ComboBox3.DroppedDown = False Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
        End If
        ' Escape closes the form only when the suggestion list is closed; while the list is open,
        ' the key is left to the combo box.
        If e.KeyData = Keys.Escape And ComboBox3.DroppedDown = False Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Forward focus order is ComboBox3, TextBox2, TextBox3, ComboBox2, TextBox5, TextBox8,
        ' TextBox9, and Up walks the same chain back.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then

            TextBox3.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.Up) Then
            ComboBox3.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ComboBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.Up) Then
            TextBox2.Focus()
            ' The caret is put at the start of the field being entered.
            TextBox2.SelectionStart = 0
            TextBox2.SelectionLength = 0
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            ComboBox2.Items.Clear()
            TextBox5.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' Down is not handled here, so in ComboBox2 it stays with the combo box's own list
        ' navigation.
        If e.KeyData = Keys.Up And ComboBox2.DroppedDown = False Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Escape And ComboBox2.DroppedDown = False Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox8.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            ComboBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' An unparseable start date is replaced by January 1 of the current year before focus
            ' moves on.
            If IsDate(WindowsApplication1.glowna.txt_to_date(TextBox8.Text)) Then
            Else
                TextBox8.Text = "01.01." & Format(Now, "yyyy")
            End If
            TextBox9.Focus()
            TextBox9.SelectionStart = 0
            TextBox9.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox5.Focus()
            TextBox5.SelectionStart = 0
            TextBox5.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' An unparseable end date becomes December 31 of the current year, not today as on
            ' first showing. Enter, Tab or Down here then runs the report directly.
            If IsDate(WindowsApplication1.glowna.txt_to_date(TextBox9.Text)) Then
            Else
                TextBox9.Text = "31.12." & Format(Now, "yyyy")
            End If
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox8.Focus()
            TextBox8.SelectionStart = 0
            TextBox8.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        ' The dialog held on _okno_ is shown modally with a prompt to prepare the printer, and
        ' printing starts only after it closes.
        WindowsApplication1._okno_.Label1.Text = "Przygotuj drukarke"
        WindowsApplication1._okno_.ShowDialog()

        ' All print cursor state is reset because druk_f5_v2 resumes from lp. Without this, a
        ' second print would start after the last line already printed and produce one blank page.
        yPosition = 0
        FirstPoint = 0
        FirstPoint2 = 0
        lp = 0
        gdzie_wydruk = 0
        byly_zlecenia = False

        Dim prntDoc As New System.Drawing.Printing.PrintDocument
        AddHandler prntDoc.PrintPage, AddressOf druk_f5_v2
        ' Each installed printer name is tried in turn until one reports IsDefaultPrinter, and
        ' setting i to the last index ends the loop on that printer. If none is the default,
        ' PrinterName is left at the last installed printer. With no printers installed, the
        ' PrintDocument keeps its own setting.
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            prntDoc.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters(i).ToString
            If prntDoc.PrinterSettings.IsDefaultPrinter Then
                prntDoc.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters(i).ToString()

                i = PrinterSettings.InstalledPrinters.Count - 1
            End If
        Next
        ' Errors raised by the printer or inside druk_f5_v2 are shown in a message box instead of
        ' propagating.
        Try
            prntDoc.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Called by PrintDocument once per page. It draws RichTextBox1 lines from lp onward until a
    ''' break condition, then returns with HasMorePages True to ask for another page.
    ''' </summary>
    Private Sub druk_f5_v2(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim czcionka As Font
        Dim xPosition As Single = 8
        yPosition = 0
        ' ConsoleH 7 is the body font and Courier New 12 the heading font; both are disposed when
        ' the page is done.
        Using newFont As Font = New Font("ConsoleH", 7)
            Using newFont2 As Font = New Font("Courier New", 12)
                czcionka = newFont
                Dim lineHeight As Single = 16
                ' The line count is taken from RichTextBox1.Lines, which depends on the vbLf
                ' conversion at the end of Button1_Click.
                Dim liczba_l As Integer = RichTextBox1.Lines.Count() 'liczba linijek

                Dim currentLine As String

                For i = lp To liczba_l - 1
                    currentLine = RichTextBox1.Lines(i)
                    ' When the last two lines are empty they skip the page-break checks but are
                    ' still drawn, so trailing blank lines do not force an extra page.
                    If (lp = liczba_l - 2 Or lp = liczba_l - 1) And currentLine = "" Then
                    Else
                        ' A line beginning "Zlecenia transportu" starts a new page once. The first
                        ' time it is met, the flag is set and the method returns without drawing
                        ' the line or advancing lp, so the next call prints that line at the top
                        ' of a fresh page.
                        If Mid(currentLine, 1, 19) = "Zlecenia transportu" And byly_zlecenia = False Then

                            byly_zlecenia = True
                            yPosition = 0
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False

                            ' The break test runs before the line is advanced. With 16-unit steps
                            ' and no rule lines, after 67 lines yPosition is 1072, so the 68th
                            ' line is drawn at 1088. The next line then sees 1088 > 1080 and goes
                            ' to a new page, giving 68 lines per page.
                            If yPosition > 1080 Then

                                yPosition = 0
                                e.HasMorePages = True
                                Return
                            Else
                                e.HasMorePages = False
                            End If

                        End If
                    End If
                    ' Lines beginning "Ewidencja transportu" or "Zlecenia transportu" use the
                    ' heading font; all others use the body font.
                    If Mid(currentLine, 1, 20) = "Ewidencja transportu" _
                        Or Mid(currentLine, 1, 19) = "Zlecenia transportu" Then
                        czcionka = newFont2
                    Else
                        czcionka = newFont
                    End If

                    ' Rule lines of underscores are pulled up by half a line, so each costs 8
                    ' units instead of 16 and sits close under the text above.
                    If Mid(currentLine, 1, 13) = "_____________" Then
                        yPosition = yPosition - 8
                    End If

                    yPosition = yPosition + lineHeight
                    e.Graphics.DrawString(currentLine, czcionka, Brushes.Black, xPosition, yPosition, New StringFormat())
                    ' lp advances only after a line is drawn, which lets a page that returned
                    ' early resume on the same line.
                    lp = lp + 1
                Next
                e.Graphics.ResetTransform()
            End Using
        End Using
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub
    Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        ' F5 in the report view prints the listing.
        If e.KeyData = Keys.F5 Then
            ToolStripButton2_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Runs the report: fixes the dates, swaps the filter panel for the full-size RichTextBox1,
    ''' writes a header from firma, then one row per matching zt record.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is the same date fallback as the date fields' Enter handling, so PageDown from
        ' another field also gets a valid range.
        If IsDate(WindowsApplication1.glowna.txt_to_date(TextBox8.Text)) Then
        Else
            TextBox8.Text = "01.01." & Format(Now, "yyyy")
        End If
        If IsDate(WindowsApplication1.glowna.txt_to_date(TextBox9.Text)) Then
        Else
            TextBox9.Text = "31.12." & Format(Now, "yyyy")
        End If
        GroupBox1.Visible = False
        RichTextBox1.LanguageOption = Windows.Forms.RichTextBoxLanguageOptions.AutoKeyboard
        RichTextBox1.Visible = True

        RichTextBox1.Location = New System.Drawing.Point(30, 0)
        RichTextBox1.Size = New System.Drawing.Size(730, 613)
        RichTextBox1.Focus()

        Dim nodb As Object
        Dim nodb1 As Object
        Dim nodb2 As Object
        Dim nodb3 As Object
        Dim nodb4 As Object
        Dim kod As Object
        Dim miasto As Object
        Dim ulica As Object

        WindowsApplication1.glowna.sql = "select nodb,nodb1,nodb2,nodb3,nodb4,kodb,modb,uodb from firma;"
        WindowsApplication1.glowna.myCommand.CommandText = WindowsApplication1.glowna.sql
        WindowsApplication1.glowna.myReader = WindowsApplication1.glowna.myCommand.ExecuteReader
        ' Each firma row overwrites the previous values, so only the last row read reaches the
        ' header. With no rows the variables stay Nothing, and Len gives 0 for the optional lines.
        While WindowsApplication1.glowna.myReader.Read
            nodb = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb"))
            nodb1 = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb1"))
            nodb2 = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb2"))
            nodb3 = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb3"))
            nodb4 = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb4"))
            kod = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kodb"))
            miasto = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("modb"))
            ulica = WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("uodb"))
        End While
        ' The reader is closed before the next ExecuteReader on the same shared command, since a
        ' MySQL connection allows only one open reader at a time.
        WindowsApplication1.glowna.myReader.Close()

        RichTextBox1.Font = New Font("ConsoleH", 7.2)
        ' Two blank lines come first. After nodb, each of nodb1 to nodb4 is added only when it is
        ' non-empty.
        RichTextBox1.Text = vbCr & vbCr
        RichTextBox1.AppendText(nodb + Chr(13))
        If Len(nodb1) > 0 Then RichTextBox1.AppendText(nodb1 + Chr(13))
        If Len(nodb2) > 0 Then RichTextBox1.AppendText(nodb2 + Chr(13))
        If Len(nodb3) > 0 Then RichTextBox1.AppendText(nodb3 + Chr(13))
        If Len(nodb4) > 0 Then RichTextBox1.AppendText(nodb4 + Chr(13))

        RichTextBox1.AppendText("______________________________________________________________________________________________________________" + vbCr)
        RichTextBox1.AppendText("Miejsce załadunku              Data załadunku Data rozład (zamkniecia) Nr samochodu          Cena        " + vbCr)
        ' The last rule has no line ending; the vbCr pair before the first month heading closes
        ' it.
        RichTextBox1.AppendText("______________________________________________________________________________________________________________")

        ' Each optional filter adds its LIKE clause only when its field has text, and a single
        ' space otherwise keeps the joined SQL spaced. Matches are substring matches, because each
        ' parameter wraps the field text in % on both sides.
        Dim q_kierowca As String
        q_kierowca = " "
        If Len(ComboBox3.Text) > 0 Then
            q_kierowca = " and kierowca like @kierowca "
        End If
        Dim q_rej1 As String
        q_rej1 = " "
        If Len(TextBox2.Text) > 0 Then
            q_rej1 = " and nr_rej1 like @nr_rej1 "
        End If
        Dim q_rej2 As String
        q_rej2 = " "
        If Len(TextBox3.Text) > 0 Then
            q_rej2 = " and nr_rej2 like @nr_rej2 "
        End If
        Dim q_nodb As String
        q_nodb = " "
        If Len(ComboBox2.Text) > 0 Then
            q_nodb = " and nodb like @nodb "
        End If
        Dim q_nodb1 As String
        q_nodb1 = " "
        If Len(TextBox5.Text) > 0 Then
            q_nodb1 = " and nodb1 like @nodb1 "
        End If


        Dim data1 As String
        Dim data2 As String

        data1 = WindowsApplication1.glowna.txt_to_date(TextBox8.Text)
        data2 = WindowsApplication1.glowna.txt_to_date(TextBox9.Text)

        ' BETWEEN includes both ends of the range. Ordering by data and then by nrd cast to
        ' unsigned puts "10" after "9" rather than after "1", and it keeps each month's rows
        ' together for the headings below.
        WindowsApplication1.glowna.sql = "select * from zt where data between @data1 and @data2 " & q_kierowca & q_rej1 & q_rej2 & q_nodb & q_nodb1 & " order by data,cast(nrd as unsigned) "
        WindowsApplication1.glowna.myCommand.CommandText = WindowsApplication1.glowna.sql
        ' The shared command may still hold parameters from its last use, so they are cleared
        ' first. All seven are added even when their clause is absent from the SQL. They are
        ' cleared again right after ExecuteReader so the next query on the command starts empty.
        WindowsApplication1.glowna.myCommand.Parameters.Clear()
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@data1", data1)
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@data2", data2)
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@kierowca", "%" & ComboBox3.Text & "%")
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nr_rej1", "%" & TextBox2.Text & "%")
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nr_rej2", "%" & TextBox3.Text & "%")
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nodb", "%" & ComboBox2.Text & "%")
        WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nodb1", "%" & TextBox5.Text & "%")
        WindowsApplication1.glowna.myReader = WindowsApplication1.glowna.myCommand.ExecuteReader
        WindowsApplication1.glowna.myCommand.Parameters.Clear()

        Dim miesiac1 As String = ""
        Dim dataF As String
        Dim dataF2 As String
        Dim nrd As String
        Dim nazwa_odb As String
        Dim kierowca As String
        Dim nr_rej1 As String
        Dim nr_rej2 As String
        Dim nip_kraj_zal1 As String
        Dim kraj_zal1 As String
        Dim kod_zal1 As String
        Dim miejscowosc_zal1 As String
        Dim nip_kraj_roz1 As String
        Dim kraj_roz1 As String
        Dim kod_roz1 As String
        Dim miejscowosc_roz1 As String
        Dim nip_kraj_zal2 As String
        Dim kraj_zal2 As String
        Dim kod_zal2 As String
        Dim miejscowosc_zal2 As String
        Dim nip_kraj_roz2 As String
        Dim kraj_roz2 As String
        Dim kod_roz2 As String
        Dim miejscowosc_roz2 As String
        Dim nip_kraj_zal3 As String
        Dim kraj_zal3 As String
        Dim kod_zal3 As String
        Dim miejscowosc_zal3 As String
        Dim nip_kraj_roz3 As String
        Dim kraj_roz3 As String
        Dim kod_roz3 As String
        Dim miejscowosc_roz3 As String
        Dim fracht As String
        Dim waluta As String
        Dim zal1 As String
        Dim zal2 As String
        Dim zal3 As String
        Dim roz1 As String
        Dim roz2 As String
        Dim roz3 As String
        Dim X As String

        Dim wst As Integer
        Dim data_x1 As MySqlDateTime
        Dim data_x2 As MySqlDateTime

        Try
            While WindowsApplication1.glowna.myReader.Read
                nrd = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nrd")))

                nazwa_odb = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb")))
                kierowca = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kierowca")))
                nr_rej1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nr_rej1")))
                nr_rej2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nr_rej2")))
                nip_kraj_zal1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                kraj_zal1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj_zal1")))
                kod_zal1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod_zal1")))
                miejscowosc_zal1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc_zal1")))

                ' Each stop is built from nip_kraj, kraj, kod and place joined by spaces, cut to
                ' 40 characters.
                zal1 = Mid(nip_kraj_zal1 + " " + kraj_zal1 + " " + kod_zal1 + " " + miejscowosc_zal1, 1, 40)

                ' The zal2 and zal3 variables read the columns numbered 2 and 3 that end in _zal1,
                ' while the roz variables below read the columns ending in _zal2.
                nip_kraj_zal2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj2_zal1")))
                kraj_zal2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj2_zal1")))
                kod_zal2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod2_zal1")))
                miejscowosc_zal2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc2_zal1")))

                zal2 = Mid(nip_kraj_zal2 + " " + kraj_zal2 + " " + kod_zal2 + " " + miejscowosc_zal2, 1, 40)

                nip_kraj_zal3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj3_zal1")))
                kraj_zal3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj3_zal1")))
                kod_zal3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod3_zal1")))
                miejscowosc_zal3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc3_zal1")))

                zal3 = Mid(nip_kraj_zal3 + " " + kraj_zal3 + " " + kod_zal3 + " " + miejscowosc_zal3, 1, 40)


                kierowca = Mid(kierowca & "   " & nr_rej1 + " " + nr_rej2, 1, 40)


                nip_kraj_roz1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                kraj_roz1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj_zal2")))
                kod_roz1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod_zal2")))
                miejscowosc_roz1 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc_zal2")))

                roz1 = Mid(nip_kraj_roz1 + " " + kraj_roz1 + " " + kod_roz1 + " " + miejscowosc_roz1, 1, 40)

                nip_kraj_roz2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj2_zal2")))
                kraj_roz2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj2_zal2")))
                kod_roz2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod2_zal2")))
                miejscowosc_roz2 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc2_zal2")))

                roz2 = Mid(nip_kraj_roz2 + " " + kraj_roz2 + " " + kod_roz2 + " " + miejscowosc_roz2, 1, 40)

                nip_kraj_roz3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nip_kraj3_zal2")))
                kraj_roz3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kraj3_zal2")))
                kod_roz3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("kod3_zal2")))
                miejscowosc_roz3 = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("miejscowosc3_zal2")))


                roz3 = Mid(nip_kraj_roz3 + " " + kraj_roz3 + " " + kod_roz3 + " " + miejscowosc_roz3, 1, 40)

                ' fracht gets two decimals, so 1500 becomes "1500.00", which is right-aligned in
                ' the last column of the row.
                fracht = Format(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("fracht")), "0.00")
                waluta = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("waluta")))

                dataF = ""

                ' When IsValidDateTime is False, for example on a zero date, dataF or dataF2 stays
                ' empty, since the value is checked before GetDateTime is called.
                data_x1 = WindowsApplication1.glowna.myReader.GetMySqlDateTime("data")
                If data_x1.IsValidDateTime Then
                    dataF = Format(data_x1.GetDateTime, "dd.MM.yyyy")
                End If
                dataF2 = ""
                data_x2 = WindowsApplication1.glowna.myReader.GetMySqlDateTime("data2")
                If data_x2.IsValidDateTime Then
                    dataF2 = Format(data_x2.GetDateTime, "dd.MM.yyyy")
                End If

                X = Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("X")))

                wst = Convert.ToInt16(Mid(dataF, 4, 2)) - 1
                ' dataF has the form dd.MM.yyyy, so characters 4 to 10 are "MM.yyyy" and
                ' characters 4 to 5 are the month. A heading is written whenever the month or year
                ' changes. The month name is looked up in glowna.miesiace by that two-digit
                ' string, uppercased and indented 45 spaces.
                If miesiac1 <> Mid(dataF, 4, 7) Then
                    RichTextBox1.AppendText(vbCr & vbCr & Space(45) + WindowsApplication1.glowna.miesiace(Mid(dataF, 4, 2)).ToUpper + vbCr)
                    miesiac1 = Mid(dataF, 4, 7)
                End If
                ' The place is cut to 31 characters and the plates to 17, so that the padding after
                ' them is never negative.
                miejscowosc_zal1 = Mid(miejscowosc_zal1, 1, 31)
                nr_rej2 = Mid(nr_rej2, 1, 16 - Len(nr_rej1))
                ' The place is padded to 31, the loading date to 12 plus 3 spaces, the closing
                ' date to 12 plus 13 spaces, the vehicle numbers to 17, and fracht is
                ' right-aligned in 12, for 100 characters per row. With an 8-character nr_rej1,
                ' nr_rej2 is cut to 8, and "nr_rej1/nr_rej2" fills all 17. A fracht of "1500.00"
                ' gets 5 leading spaces, and an empty nr_rej2 writes no slash.
                RichTextBox1.AppendText(miejscowosc_zal1 + Space(31 - Len(miejscowosc_zal1)) + dataF + Space(12 - Len(dataF)) + Space(3) + dataF2 + Space(12 - Len(dataF2)) + Space(13) + nr_rej1 + IIf(Len(nr_rej2) > 0, "/" + nr_rej2, "") + Space(17 - Len(nr_rej1 + IIf(Len(nr_rej2) > 0, "/" + nr_rej2, ""))) + Space(12 - Len(fracht)) + fracht + vbCr)


            End While
        Finally
            ' Finally closes the shared reader even when a row fails to convert, so later queries
            ' on glowna.myCommand can still open a reader.
            WindowsApplication1.glowna.myReader.Close()
        End Try

        ' Mono's RichTextBox breaks lines only at vbLf; with vbCr the listing is one wrapped line
        ' on screen and in Lines.
        RichTextBox1.Text = RichTextBox1.Text.Replace(vbCr, vbLf)
        ' The caret goes to the start so the listing opens scrolled to the top.
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        ' When the field is full and nothing is selected, one character is selected so the typed
        ' key replaces it instead of being blocked by MaxLength. This gives overtype editing of
        ' the date.
        If TextBox8.Text.Length = TextBox8.MaxLength And TextBox8.SelectedText = "" Then TextBox8.SelectionLength = 1

    End Sub
    Private Sub TextBox8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyUp
        WindowsApplication1.glowna.txtbox_date(TextBox8, e)
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If TextBox9.Text.Length = TextBox9.MaxLength And TextBox9.SelectedText = "" Then TextBox9.SelectionLength = 1

    End Sub
    Private Sub TextBox9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyUp
        WindowsApplication1.glowna.txtbox_date(TextBox9, e)
    End Sub
    Private Sub ComboBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyUp
        ' Navigation and action keys are ignored here, so moving through or closing the list does
        ' not start a new lookup.
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = (Keys.PageDown) Then Exit Sub
        ' The typed text is saved before the list is rebuilt and dropped down, then written back
        ' with the caret at its end.
        Dim x2 As String = ""
        If Len(ComboBox3.Text) Then x2 = ComboBox3.Text
        sprawdz_nazwiska()
        If ComboBox3.Items.Count > 0 Then
            ComboBox3.DroppedDown = True
        Else
            ComboBox3.Items.Add("")
            Try
                ComboBox3.DroppedDown = False
            Catch
            End Try
        End If
        If Len(x2) > 0 Then
            ComboBox3.Text = x2
            ComboBox3.SelectionStart = Len(ComboBox3.Text)
        End If

    End Sub

    Private Sub ComboBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.TextChanged
        ' The caret position is saved because assigning Text resets the selection; restoring it
        ' keeps the caret where the user was typing.
        Dim currentIndex As Integer = ComboBox3.SelectionStart
        ComboBox3.Text = ComboBox3.Text.ToUpper()
        ComboBox3.SelectionStart = currentIndex
    End Sub

    Private Sub ComboBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyUp
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = (Keys.PageDown) Then Exit Sub
        ' This works like ComboBox3_KeyUp, but the suggestions come from sprawdz_nodb.
        Dim x2 As String = ""
        If Len(ComboBox2.Text) Then x2 = ComboBox2.Text
        sprawdz_nodb()
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.DroppedDown = True
        Else
            ComboBox2.Items.Add("")
            Try
                ComboBox2.DroppedDown = False
            Catch
            End Try
        End If
        If Len(x2) > 0 Then
            ComboBox2.Text = x2
            ComboBox2.SelectionStart = Len(ComboBox2.Text)

        End If
    End Sub

    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        ' This is the same uppercasing with caret restore as ComboBox3_TextChanged.
        Dim currentIndex As Integer = ComboBox2.SelectionStart
        ComboBox2.Text = ComboBox2.Text.ToUpper()
        ComboBox2.SelectionStart = currentIndex
    End Sub

    ''' <summary>
    ''' Fills ComboBox3 with up to ten surnames from flota that start with the typed text, sorted.
    ''' Empty text leaves the list empty without a query.
    ''' </summary>
    Function sprawdz_nazwiska()
        ComboBox3.Items.Clear()

        If Len(ComboBox3.Text) > 0 Then
            WindowsApplication1.glowna.sql = "select nazwisko from flota where nazwisko like @nazwisko order by nazwisko limit 10;"

            WindowsApplication1.glowna.myCommand.CommandText = WindowsApplication1.glowna.sql
            WindowsApplication1.glowna.myCommand.Parameters.Clear()
            WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nazwisko", ComboBox3.Text & "%")
            WindowsApplication1.glowna.myReader = WindowsApplication1.glowna.myCommand.ExecuteReader
            WindowsApplication1.glowna.myCommand.Parameters.Clear()
            While WindowsApplication1.glowna.myReader.Read
                ComboBox3.Items.Add(Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nazwisko"))))
            End While
            WindowsApplication1.glowna.myReader.Close()
        End If
    End Function

    ''' <summary>
    ''' Fills ComboBox2 from zo.nodb, matching the typed text anywhere in the value like the
    ''' report's nodb filter, up to ten sorted entries.
    ''' </summary>
    Function sprawdz_nodb()
        ComboBox2.Items.Clear()

        If Len(ComboBox2.Text) > 0 Then
            WindowsApplication1.glowna.sql = "select nodb from zo where nodb like @nodb order by nodb limit 10;"

            WindowsApplication1.glowna.myCommand.CommandText = WindowsApplication1.glowna.sql
            WindowsApplication1.glowna.myCommand.Parameters.Clear()
            WindowsApplication1.glowna.myCommand.Parameters.AddWithValue("@nodb", "%" & ComboBox2.Text & "%")
            WindowsApplication1.glowna.myReader = WindowsApplication1.glowna.myCommand.ExecuteReader
            WindowsApplication1.glowna.myCommand.Parameters.Clear()
            While WindowsApplication1.glowna.myReader.Read
                ComboBox2.Items.Add(Convert.ToString(WindowsApplication1.glowna.myReader.GetValue(WindowsApplication1.glowna.myReader.GetOrdinal("nodb"))))
            End While
            WindowsApplication1.glowna.myReader.Close()
        End If
    End Function

End Class
