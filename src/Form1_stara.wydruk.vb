' Prints a one-page transport order from the form's text boxes, and makes three date boxes
' overwrite text once they are full. Clicking ToolStripButton4 shows the _okno_ dialog, selects
' the default installed printer and calls Print, which raises PrintPage into druk_dokumentu.
' druk_dokumentu reads the firma table through glowna's shared command and reader. It then draws a
' bilingual letterhead, the order number, the loading and unloading details, remarks, the
' conditions from trans.txt and a fixed bank footer, moving down the page by adding row spacings
' to a running vertical position. TextBox3, TextBox21 and TextBox27 each replace the next
' character when full, and each passes every key release to glowna.txtbox_date.
Partial Public Class Form1_stara
    Inherits System.Windows.Forms.Form

  Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
    _okno_.Label1.Text = "Przygotuj drukarke"
    ' ShowDialog is modal, so the printer is not chosen and Print is not called until the user
    ' closes this dialog.
    _okno_.ShowDialog()
    Dim prndocument As New Printing.PrintDocument
    ' The handler must be attached before Print, because Print raises PrintPage synchronously and
    ' druk_dokumentu draws the whole page there.
    AddHandler prndocument.PrintPage, AddressOf druk_dokumentu
    Dim nazwa_drukarki As String = ""
    ' Each installed printer name is assigned in turn so that IsDefaultPrinter can be tested for
    ' it. If no printer reports itself as default, the name of the last installed printer stays
    ' selected.
    For i As Integer = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
      prndocument.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters(i).ToString()
      If prndocument.PrinterSettings.IsDefaultPrinter Then
        prndocument.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters(i).ToString()
        ' Setting i to the last index makes Next step past the bound, so the loop ends on the
        ' default printer and keeps its name.
        i = Printing.PrinterSettings.InstalledPrinters.Count - 1
      End If
    Next
    Try
      ' Exceptions thrown inside druk_dokumentu leave Print through this call, so a database or
      ' drawing failure also ends in this message box.
      prndocument.Print()
    Catch mex As Exception
      MessageBox.Show(mex.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click

  End Sub

  Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    ' Pressing Enter in TextBox4 moves the focus to TextBox11, the recipient field printed after
    ' "DLA:".
    If e.KeyChar = ControlChars.Cr Then
      TextBox11.Focus()
    End If
  End Sub
  'rutyna drukująca

  Private Sub druk_dokumentu(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

    Dim ilosc_kopii As Integer
    Dim fracht As String
    Dim waluta As String
    Dim vat_w, nazwa4, nazwa5 As String
    Dim wydruk As Boolean
    Dim Font_elem, f_wyp1, f_nazw_pl, f_nazw_pl_b, f_nazw_en, f_data, f_tyt, f_nagl, f_firm As Font
    Dim f_tyt_b, f_wyp1_b, f_firm_b, f_elem_b, f_dane, f_prep, f_bank, f_info, f_info_b, f_nagl_b_u As Font
    Dim nazwa3 As String
    Dim nazwa, nazwa2, kod_firmy, ulica_firmy, nr_l, nr_nip, regon, tel, tel1, fax, email, www As String
    Dim bank_pl, nr_konta_pl As String
    Dim bank_pl1, nr_konta_pl1 As String
    Dim bank_pl2, nr_konta_pl2 As String
    Dim bank_pl3, nr_konta_pl3 As String
    Dim bank_pl4, nr_konta_pl4 As String
    ' linia is the running vertical position of the next printed row. Each section adds one or
    ' more row spacings to it before drawing.
    Dim linia As Single = 0
    Dim startx, stargx As Single
    Dim linia_na_stronie As Single
    Dim miasto_firmy As String
    Dim poziomo As String
    Dim wyrownanie_poziomo As String
    Dim Format_pionowego As Single
    Dim zawartosc As String
    Dim startx_r As Single = 0
    Dim odstep_wierszy As String
    Dim odstep_wierszy_n As String
    Dim odstep_wierszy_t As String
    Dim odstep_wierszy_a As String
    ilosc_kopii = 0

    startx = 15
    linia_na_stronie = 25
    f_nagl = New Font("Times New Roman", 5)
    Font_elem = New Font("Times New Roman", 6)
    f_firm = New Font("Times New Roman", 7)
    f_dane = New Font("Times New Roman", 8)
    f_bank = New Font("Times New Roman", 8.5)
    f_info = New Font("Times New Roman", 9)
    f_nazw_pl = New Font("Times New Roman", 10)
    f_wyp1 = New Font("Times New Roman", 11)
    f_nazw_en = New Font("Times New Roman", 12)
    f_elem_b = New Font("Times New Roman", 6, FontStyle.Bold)
    f_firm_b = New Font("Times New Roman", 7, FontStyle.Bold)
    f_prep = New Font("Times New Roman", 8, FontStyle.Bold)
    f_info_b = New Font("Times New Roman", 9, FontStyle.Bold)
    f_nazw_pl_b = New Font("Times New Roman", 10, FontStyle.Bold)
    f_wyp1_b = New Font("Times New Roman", 11, FontStyle.Bold)
    f_tyt_b = New Font("Times New Roman", 12, FontStyle.Bold)
    f_nagl_b_u = New Font("Times New Roman", 10, FontStyle.Bold Or FontStyle.Underline)
    ' The row spacings are declared as String but hold numbers. In sums such as linia +
    ' odstep_wierszy_n they are converted to numbers, so the spacing becomes 14 rather than text
    ' being appended.
    odstep_wierszy = 11
    odstep_wierszy_n = 14
    odstep_wierszy_t = 18
    odstep_wierszy_a = 25
    wydruk = False
    nr_l = ""
    vat_w = ""
    waluta = ""
    nr_nip = ""
    fax = ""

    glowna.sql = "select * from firma ;"
    glowna.myCommand.CommandText = glowna.sql
    glowna.myReader = glowna.myCommand.ExecuteReader
    Try
      ' Each row of firma overwrites the same variables, so the last row read wins. miasto_firmy
      ' is the value that later reaches the page, at the start of the date line. A DBNull in any
      ' column fails the String conversion and ends the handler, but the Finally block still
      ' closes the reader.
      While glowna.myReader.Read
        nazwa = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))
        nazwa2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1"))
        nazwa3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb2"))
        nazwa4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb3"))
        nazwa5 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb4"))
        ulica_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb"))
        kod_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb"))
        miasto_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))
        tel = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tel"))
        regon = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon"))
        email = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("e_mail"))
        www = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("www"))
        bank_pl = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb"))
        nr_konta_pl = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo"))
        bank_pl1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb1"))
        nr_konta_pl1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo1"))
        bank_pl2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb2"))
        nr_konta_pl2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo2"))
        bank_pl3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb3"))
        nr_konta_pl3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo3"))
        bank_pl4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb4"))
        nr_konta_pl4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo4"))

      End While
    Finally
      ' The reader must be closed before glowna.myCommand runs again, because the connection allows
      ' only one open reader at a time; also when a read fails.
      glowna.myReader.Close()
    End Try

    ' ResetTransform clears any transform on the page Graphics, so every coordinate below is an
    ' absolute page position.
    e.Graphics.ResetTransform()
    linia = 10

    ' The relative path resolves against the current directory. Without the file, the letterhead
    ' text prints with no logo.
    If System.IO.File.Exists("logo.bmp") = True Then
      Dim strona_logo As Image = Bitmap.FromFile("logo.bmp")
      e.Graphics.DrawImage(strona_logo, New Point(280, 0))
      ' Bitmap.FromFile keeps the file open until the image is disposed, so disposing it right
      ' after drawing releases logo.bmp for the next print.
      strona_logo.Dispose()
    End If

    zawartosc = "Międzynarodowy Transport Drogowy i Spedycja"
    ' Each letterhead row pairs a Polish line on the left, moved right by its own small offset,
    ' with its English line at x = 505 (startx 15 + 490). Both lines are drawn at the same linia.
    ' Six rows at 14 apart put the last one at 80, because linia starts at 10.
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 21, linia, New StringFormat)
    zawartosc = "International Transport & Spedition"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n

    zawartosc = """PRZYKŁAD"" Sp. J. Anna Przykładowa Jan Przykładowy"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = """PRZYKŁAD"" Sp. J. Anna Przykładowa Jan Przykładowy"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n

    zawartosc = "PL 00-950 Przykładowo, ul. Testowa 1"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 14, linia, New StringFormat)
    zawartosc = "PL 00-950 Przykładowo, ul. Testowa 1"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n
    zawartosc = "Telefony: 0048 00 0000000, 0000001, 0000002"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 21, linia, New StringFormat)
    zawartosc = "Phones: +48 00 0000000, 0000001, 0000002"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n
    zawartosc = "Fax: 0048 00 0000003"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 142, linia, New StringFormat)
    zawartosc = "Fax: +48 00 0000003"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n
    zawartosc = "www.spedycja.example E-mail: biuro@spedycja.example"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 5, linia, New StringFormat)
    zawartosc = "www.spedycja.example E-mail: biuro@spedycja.example"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    linia = linia + odstep_wierszy_n
    zawartosc = "Biuro: PL 00-950 Przykładowo, ul. Biurowa 2"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 23, linia, New StringFormat)
    zawartosc = "Office location: PL 00-950 Przykładowo, ul. Biurowa 2"
    e.Graphics.DrawString(zawartosc, f_bank, Brushes.Black, startx + 490, linia, New StringFormat)

    ' Two 18-unit gaps leave space below the letterhead. With the fixed rows above, the bold
    ' headline lands at 94 + 36 = 130.
    linia = linia + odstep_wierszy_t + odstep_wierszy_t

    zawartosc = "MIĘDZYNARODOWY TRANSPORT DROGOWY I SPEDYCJA "
    e.Graphics.DrawString(zawartosc, f_nazw_pl_b, Brushes.Black, startx + 180, linia, New StringFormat)
    linia = linia + odstep_wierszy_t
    zawartosc = "INTERNATIONAL TRANSPORT & SPEDITION"
    e.Graphics.DrawString(zawartosc, f_nazw_pl_b, Brushes.Black, startx + 210, linia, New StringFormat)
    linia = linia + odstep_wierszy_t + odstep_wierszy_t


    ' If firma has no rows, miasto_firmy stays Nothing. Len then returns 0 and no separator is
    ' added, so only TextBox3's text is printed.
    zawartosc = miasto_firmy + IIf(Len(miasto_firmy) > 0, " ", "") + TextBox3.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    ' Mid takes characters 7 to 10 of TextBox3, which are the four year digits when the text has
    ' the form dd.mm.yyyy. So TextBox2 = 15 prints "NR 15/yyyy". If TextBox3 is shorter than 7
    ' characters, Mid returns an empty string and the line ends at the slash.
    zawartosc = "ZLECENIE TRANSPORTOWE NR " & TextBox2.Text & "/" & Mid(TextBox3.Text, 7, 4)
    e.Graphics.DrawString(zawartosc, f_tyt_b, Brushes.Black, startx + 230, linia, New StringFormat)

    linia = linia + odstep_wierszy_t

    zawartosc = "DLA: " & TextBox11.Text
    e.Graphics.DrawString(zawartosc, f_tyt_b, Brushes.Black, startx + 200, linia, New StringFormat)


    ' After the "DLA:" line at 238, this step of 25 + 5 puts the vehicle line at 268. The three
    ' 18-unit steps that follow put the loading place at 322.
    linia = linia + odstep_wierszy_a + 5

    zawartosc = "NR SAMOCHODU: " & TextBox6.Text & "  " & TextBox7.Text & "  " & TextBox5.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = "          "
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "MIEJSCE ZAŁADUNKU 1:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)
    ' The loading address joins TextBox21A, TextBox22, then TextBox23 with TextBox24, then
    ' TextBox25 with TextBox26. A comma follows each part only when that part is not empty. With
    ' all six filled as a to f, it prints "a, b, c d, e f". IIf evaluates both branches, which is
    ' harmless here because both are plain strings.
    zawartosc = TextBox21A.Text & IIf(Len(TextBox21A.Text) > 0, ", ", "") & TextBox22.Text & IIf(Len(TextBox22.Text) > 0, ", ", "") & TextBox23.Text & " " & TextBox24.Text & IIf(Len(TextBox23.Text) > 0 Or Len(TextBox24.Text) > 0, ", ", "") & TextBox25.Text & " " & TextBox26.Text
    ' Values start at x = 215, so the underlined bold labels at startx need to stay shorter than
    ' about 200 units.
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx + 200, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "TERMIN ZAŁADUNKU:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = TextBox21.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx + 200, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "ŁADUNEK:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = TextBox31.Text & " " & TextBox32.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx + 200, linia, New StringFormat)


    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "MIEJSCE ROZŁADUNKU:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)
    ' The unloading address uses the same comma rules as the loading address, applied to
    ' TextBox27A, TextBox28, TextBox29 with TextBox30, and TextBox30A with TextBox30B.
    zawartosc = TextBox27A.Text & IIf(Len(TextBox27A.Text) > 0, ", ", "") & TextBox28.Text & IIf(Len(TextBox28.Text) > 0, ", ", "") & TextBox29.Text & " " & TextBox30.Text & IIf(Len(TextBox29.Text) > 0 Or Len(TextBox30.Text) > 0, ", ", "") & TextBox30A.Text & " " & TextBox30B.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx + 200, linia, New StringFormat)


    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "TERMIN ROZŁADUNKU:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = TextBox27.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx + 200, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "UWAGI:"
    e.Graphics.DrawString(zawartosc, f_nagl_b_u, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    ' DrawString at a single point does not wrap. The payment terms are therefore split by hand
    ' into three rows 18 apart, and a longer TextBox35 or TextBox36 value pushes the first row
    ' further right.
    zawartosc = "FRACHT: " & TextBox35.Text & " " & TextBox36.Text & " jest ostateczny, inne roszczenia z tytułu poniesionych opłat nie zostaną uwzględnione przy rozliczeniu."
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)
    linia = linia + odstep_wierszy_t
    zawartosc = "Płatny po......45....... dniach od otrzymania faktury i oryginału CMR. Lub 5 dni po otrzymaniu faktury po obniżeniu frachtu o "
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)
    linia = linia + odstep_wierszy_t
    zawartosc = "5%, FAKTURY BEZ PODANEGO KONTA W EUR ORAZ PLN BĘDĄ ZWRACANE BEZ KSIĘGOWANIA"
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    ' TextBox33 and TextBox34 print as one free-text remark row. It lands at 574 when every
    ' section above has its usual spacing.
    zawartosc = TextBox33.Text & " " & TextBox34.Text
    e.Graphics.DrawString(zawartosc, f_nazw_pl, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "WARUNKI ZLECENIA:"
    e.Graphics.DrawString(zawartosc, f_prep, Brushes.Black, startx, linia, New StringFormat)

    ' trans.txt is read with Encoding.Default, the system ANSI code page, so the file must be
    ' saved in that encoding for Polish letters to print correctly. Each line is drawn 11 units
    ' below the previous one in the 7-point font. Every line in the file moves the bank footer
    ' down, and the page is never split.
    If System.IO.File.Exists("trans.txt") = True Then
      Dim warunek As String
      warunek = ""
      ' The reader is closed only after the loop ends normally. A drawing error between these
      ' lines leaves trans.txt open until the reader is collected.
      Dim strumien_pliku As New System.IO.StreamReader("trans.txt", System.Text.Encoding.Default)
      warunek = strumien_pliku.ReadLine()
      Do While Not warunek Is Nothing
        linia = linia + odstep_wierszy
        zawartosc = warunek
        e.Graphics.DrawString(zawartosc, f_firm, Brushes.Black, startx, linia, New StringFormat)
        warunek = strumien_pliku.ReadLine()
      Loop
      strumien_pliku.Close()
    End If

    ' Four 18-unit steps (72) separate the last condition line from the bank footer. The left
    ' column lists accounts and SWIFT, and the right column, at x = 515, lists the tax and
    ' register numbers.
    linia = linia + odstep_wierszy_t + odstep_wierszy_t + odstep_wierszy_t + odstep_wierszy_t
    zawartosc = "PEKAO S.A. O/Przykładowo Nr 00 0000 0000 0000 0000 0000 0000 PLN"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    zawartosc = "PEKAO S.A. Nr PL 00 0000 0000 0000 0000 0000 0001 EUR"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = "NIP 000-000-00-00"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx + 500, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    zawartosc = "PEKAO S.A. Nr PL 00 0000 0000 0000 0000 0000 0002 GBP"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = "NIP UE: PL 0000000000"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx + 500, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    zawartosc = "SWIFT: PKOPPLPW"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx, linia, New StringFormat)
    zawartosc = "Regon 000000000"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx + 500, linia, New StringFormat)

    linia = linia + odstep_wierszy_t
    zawartosc = "KRS 0000000000"
    e.Graphics.DrawString(zawartosc, f_dane, Brushes.Black, startx + 500, linia, New StringFormat)

    ' This image is placed at the fixed point (650, 1030), not relative to linia. A long trans.txt
    ' can therefore push the footer text onto or past it.
    If System.IO.File.Exists("9001.jpg") = True Then
      Dim obraz_9001 As Image = Bitmap.FromFile("9001.jpg")
      e.Graphics.DrawImage(obraz_9001, New Point(650, 1030))
      obraz_9001.Dispose()
    End If

    ilosc_kopii = ilosc_kopii + 1
    ' HasMorePages = False makes this handler's single page the whole print job, so PrintPage is
    ' raised only once per Print call.
    e.HasMorePages = False

    e.Graphics.ResetTransform()

  End Sub

  Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
    ' When the box already holds MaxLength characters and nothing is selected, selecting one
    ' character lets the typed key replace it, giving an overwrite mode. At the end of the text
    ' there is nothing to select, so MaxLength still blocks the key.
    If TextBox3.Text.Length = TextBox3.MaxLength And TextBox3.SelectedText = "" Then
      TextBox3.SelectionLength = 1
    End If
  End Sub

  Private Sub TextBox3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
    ' The box and the key event go to glowna.txtbox_date after every key release, after KeyPress
    ' has already applied the overwrite rule.
    glowna.txtbox_date(TextBox3, e)
  End Sub

  Private Sub TextBox21_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyUp
    ' TextBox21 (loading date) follows the same two-step pattern as TextBox3: overwrite on
    ' KeyPress, then glowna.txtbox_date on KeyUp.
    glowna.txtbox_date(TextBox21, e)
  End Sub

  Private Sub TextBox27_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox27.KeyUp
    ' TextBox27 (unloading date) follows the same pattern. Its text prints as is beside "TERMIN
    ' ROZŁADUNKU:".
    glowna.txtbox_date(TextBox27, e)
  End Sub


  Private Sub TextBox21_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox21.KeyPress
    ' The overwrite rule here matches TextBox3_KeyPress, so a full loading date can be retyped in
    ' place.
    If TextBox21.Text.Length = TextBox21.MaxLength And TextBox21.SelectedText = "" Then
      TextBox21.SelectionLength = 1
    End If
  End Sub

  Private Sub TextBox27_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox27.KeyPress
    ' The overwrite rule here matches TextBox3_KeyPress, so a full unloading date can be retyped
    ' in place.
    If TextBox27.Text.Length = TextBox27.MaxLength And TextBox27.SelectedText = "" Then
      TextBox27.SelectionLength = 1
    End If
  End Sub



End Class
