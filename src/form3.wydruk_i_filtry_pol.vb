' Prints a one-page transport order through a PrintPage handler, and keeps several of the form's
' input boxes in shape as the user types. druk_dokumentu reads the firma table through glowna's
' shared sql, command and reader objects. It then draws a fixed letterhead, the data entered on
' the form and a fixed footer, line by line, moving a vertical cursor down the page as it goes.
' The letterhead and the bank footer are drawn only when java.dll is absent from the working
' directory. The key handlers limit what the boxes accept: two date boxes overwrite when full,
' TextBox53 is cut down to a decimal amount with a comma, and two boxes take only digits.
Option Explicit On
Imports System.IO
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp

Partial Public Class form3
    Inherits System.Windows.Forms.Form

    'wykorzystywana rodzina funkcji I/O Systemu Windows: e.Graphic.DrawString,  tu: zdarzenie PrintPage 

    Private Sub druk_dokumentu(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Builds the whole page in one pass. bd is the vertical cursor and starts at 10. Each
        ' printed row adds one of the row heights below before it draws, so rows must stay in this
        ' order. xt is the left margin, and the horizontal offsets in the calls are added to it.
        Dim nazwa_firmy, nazwa_firmy1, nazwa_firmy2, nazwa_firmy3, nazwa_firmy4 As String
        Dim Licznik_etykiet As Integer = 0
        Dim xt As Single = 15
        Dim yt As Single = 25
        Dim bd As Single
        Dim linia, ulica, kod, miejscowosc, tel, regon, mail, www As String
        Dim bank, bank1, bank2, bank3, bank4, konto, konto1, konto2, konto3, konto4 As String
        Dim brak_bazy As Boolean

        'wstepnie potrzebne parametry i obiekty ('zasoby') graficzne
        Dim czcionka8D As New System.Drawing.Font("Times New Roman", 5)
        Dim czcionka8 As New System.Drawing.Font("Times New Roman", 6)
        Dim czcionka7_50 As New System.Drawing.Font("Times New Roman", 7)
        Dim czcionka8_00 As New System.Drawing.Font("Times New Roman", 8)
        Dim czcionka8_50 As New System.Drawing.Font("Times New Roman", 8.5)
        Dim czcionka9_00 As New System.Drawing.Font("Times New Roman", 9)
        Dim czcionka10_00 As New System.Drawing.Font("Times New Roman", 10)
        Dim czcionka11_00 As New System.Drawing.Font("Times New Roman", 11)
        Dim czcionka12_00 As New System.Drawing.Font("Times New Roman", 12)

        Dim czcionka8D_pogr As New System.Drawing.Font("Times New Roman", 6, FontStyle.Bold)
        Dim czcionka8_00_pogr As New System.Drawing.Font("Times New Roman", 7, FontStyle.Bold)
        Dim czcionka8_50_pogr As New System.Drawing.Font("Times New Roman", 8, FontStyle.Bold)
        Dim czcionka9_00_pogr As New System.Drawing.Font("Times New Roman", 9, FontStyle.Bold)
        Dim czcionka10_00_pogr As New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim czcionka11_00_pogr As New System.Drawing.Font("Times New Roman", 11, FontStyle.Bold)
        Dim czcionka12_00_pogr As New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)

        Dim czcionka10_00_pogrpodkr As New System.Drawing.Font("Times New Roman", 10, FontStyle.Underline Or FontStyle.Bold)

        ' These heights are held as strings. Every addition has the numeric bd on the left, so the
        ' result is numeric: for example, 10 + "14" gives 24. If two of them were added first,
        ' they would be joined as text instead ("18" + "18" gives "1818").
        Dim wysokoscwiersza1, wysokoscwiersza2, wysokoscwiersza3, wysokoscpolowaliter As String
        wysokoscwiersza1 = 11 '11 constant...field height 
        wysokoscwiersza2 = 14
        wysokoscwiersza3 = 18
        wysokoscpolowaliter = 25

        brak_bazy = False
        ulica = ""
        nazwa_firmy1 = ""
        linia = ""
        nazwa_firmy3 = ""
        nazwa_firmy = ""
        nazwa_firmy2 = ""
        ' Every row of firma is read and each pass overwrites the values, so only the last row's
        ' data is kept. With no rows, miejscowosc stays Nothing, which Len counts as 0 and
        ' concatenation treats as "".
        glowna.sql = "select * from firma ;"
        glowna.myCommand.CommandText = glowna.sql
        ' GetOrdinal needs every listed column to exist in firma. Each value is assigned to a
        ' String, so a DBNull in any column raises a conversion error instead of giving an empty
        ' string.
        glowna.myReader = glowna.myCommand.ExecuteReader()

        While glowna.myReader.Read
            nazwa_firmy = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))
            nazwa_firmy1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1"))
            nazwa_firmy2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb2"))
            nazwa_firmy3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb3"))
            nazwa_firmy4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb4"))

            ulica = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb"))
            kod = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb"))
            miejscowosc = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))
            tel = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tel"))
            regon = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon"))
            mail = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("e_mail"))
            www = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("www"))
            bank = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb"))
            konto = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo"))
            bank1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb1"))
            konto1 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo1"))
            bank2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb2"))
            konto2 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo2"))
            bank3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb3"))
            konto3 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo3"))
            bank4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("bodb4"))
            konto4 = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrbo4"))
        End While
        ' The reader is closed before drawing starts, so the shared command and its connection are
        ' free for the next query.
        glowna.myReader.Close()

        ' The drawing starts with no transform, so the coordinates below are taken as plain page
        ' positions.
        e.Graphics.ResetTransform()
        bd = 10

        ' The path is relative, so the logo is looked up in the current working directory.
        ' Disposing the image right after drawing it releases the lock that Image.FromFile keeps
        ' on the file.
        If File.Exists("logo.bmp") Then
            Dim obrazek As System.Drawing.Image = Image.FromFile("logo.bmp")
            e.Graphics.DrawImage(obrazek, New Point(280, 0))
            obrazek.Dispose()
        End If

        ' In demo mode a marker is added to the right-hand side of the first row.
        If glowna.demo Then
            linia = "- wersja demo"
            e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 581, bd, New StringFormat)
        End If


        ' The letterhead is printed only when java.dll is missing. Each row pairs a Polish text at
        ' a varying offset with an English text at xt + 490. With the header, bd climbs from 10 to
        ' 148 by the last title row. Without it, bd is still 10 when the place line is reached.
        If Not File.Exists("java.dll") Then
            linia = "Międzynarodowy Transport Drogowy i Spedycja"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 21, bd, New StringFormat)
            linia = "International Transport & Spedition"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = """ALFA"" Sp. J. Anna Nowak Jan Nowak"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt, bd, New StringFormat)
            linia = """ALFA"" Sp. J. Anna Nowak Jan Nowak"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = "PL 00-000 Przykładowo, ul. Przykładowa 1"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 14, bd, New StringFormat)
            linia = "PL 00-000 Przykładowo, ul. Przykładowa 1"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = "Telefony: 0048 00 0000000, 0000001, 0000002"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 21, bd, New StringFormat)
            linia = "Phones: +48 00 0000000, 0000001, 0000002"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = "Fax: 0048 00 0000003"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 142, bd, New StringFormat)
            linia = "Fax: +48 00 0000003"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = "www.firma.example E-mail: biuro@firma.example"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 5, bd, New StringFormat)
            linia = "www.firma.example E-mail: biuro@firma.example"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza2
            linia = "Biuro: PL 00-000 Przykładowo, ul. Magazynowa 2"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 23, bd, New StringFormat)
            linia = "Office location: PL 00-000 Przykładowo, ul. Magazynowa 2"
            e.Graphics.DrawString(linia, czcionka8_50, Brushes.Black, xt + 490, bd, New StringFormat)

            bd = bd + wysokoscwiersza3 + wysokoscwiersza3
            linia = "MIĘDZYNARODOWY TRANSPORT DROGOWY I SPEDYCJA "
            e.Graphics.DrawString(linia, czcionka10_00_pogr, Brushes.Black, xt + 180, bd, New StringFormat)

            bd = bd + wysokoscwiersza3
            linia = "INTERNATIONAL TRANSPORT & SPEDITION"
            e.Graphics.DrawString(linia, czcionka10_00_pogr, Brushes.Black, xt + 210, bd, New StringFormat)
        End If

        ' The place row lands at 148 + 36 = 184 with the letterhead, or at 10 + 36 = 46 without
        ' it. Every later row shifts by the same amount.
        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        ' The space is added only when miejscowosc is non-empty, so an empty value leaves no
        ' leading blank.
        linia = miejscowosc + IIf(Len(miejscowosc) > 0, " ", "") + Me.TextBox3.Text
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        ' The order number is TextBox2 followed by characters 7 to 10 of TextBox3. If TextBox3 is
        ' shorter than 7 characters, Mid returns an empty string and the line ends with "/".
        linia = "EWIDENCJA TRANSPORTU NR " + Me.TextBox2.Text + "/" + Mid(Me.TextBox3.Text, 7, 4)
        e.Graphics.DrawString(linia, czcionka12_00_pogr, Brushes.Black, xt + 230, bd, New StringFormat)

        bd = bd + wysokoscwiersza3
        linia = "DLA: " + Me.ComboBox2.Text
        e.Graphics.DrawString(linia, czcionka12_00_pogr, Brushes.Black, xt + 200, bd, New StringFormat)

        ' The vehicle row uses the half-letter height plus 5, so it sits 30 units below the
        ' recipient line.
        bd = bd + wysokoscpolowaliter + 5
        linia = "NR SAMOCHODU: " + Me.TextBox6.Text + "  " + Me.TextBox7.Text + "  " + Me.ComboBox3.Text
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        ' This draws blanks at the same spot as the vehicle line, so nothing visible is added.
        linia = "          "
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)


        bd = bd + wysokoscwiersza3 + wysokoscwiersza3 + wysokoscwiersza3

        linia = "MIEJSCE ZAŁADUNKU 1:"

        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)
        ' The two parts are trimmed together, so one empty box leaves no stray space. For example,
        ' an empty TextBox23 and a TextBox24 of "X" give "X, " followed by TextBox21 and
        ' TextBox22. When both are empty, the line starts straight at TextBox21 with no comma.
        linia = Trim(Me.TextBox23.Text + " " + Me.TextBox24.Text) + IIf((Len(Me.TextBox23.Text) > 0) Or (Len(Me.TextBox24.Text) > 0), ", ", "") + Me.TextBox21.Text + _
                            " " + Me.TextBox22.Text
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 200, bd, New StringFormat)

        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        linia = "TERMIN ZAŁADUNKU:"
        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)
        ' The loading-date field is left blank on the page, so it can be filled in by hand.
        linia = ""
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 200, bd, New StringFormat)

        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        linia = "ŁADUNEK:"
        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)
        linia = ""
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 200, bd, New StringFormat)


        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        linia = "MIEJSCE ROZŁADUNKU:"
        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)
        ' The unloading place follows the same rule as the loading place: TextBox28 and TextBox29
        ' come first, with a comma only if either of them has text, then TextBox26 and TextBox27.
        linia = Trim(Me.TextBox28.Text + " " + Me.TextBox29.Text) + IIf((Len(Me.TextBox28.Text) > 0) Or (Len(Me.TextBox29.Text) > 0), ", ", "") + Me.TextBox26.Text + _
                            " " + Me.TextBox27.Text
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 200, bd, New StringFormat)

        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        linia = "TERMIN ROZŁADUNKU:"
        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)
        linia = ""
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt + 200, bd, New StringFormat)

        bd = bd + wysokoscwiersza3 + wysokoscwiersza3
        linia = "UWAGI:"
        e.Graphics.DrawString(linia, czcionka10_00_pogrpodkr, Brushes.Black, xt, bd, New StringFormat)

        bd = bd + wysokoscwiersza3

        ' The freight amount comes from TextBox53, whose KeyUp handler below restricts it to
        ' digits with at most one comma and two decimals.
        linia = "FRACHT: " + Me.TextBox53.Text + " " + Me.TextBox56.Text + " jest ostateczny, inne roszczenia z tytułu poniesionych opłat nie zostaną uwzględnione przy rozliczeniu."
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        bd = bd + wysokoscwiersza3
        linia = "Płatny po......45....... dniach od otrzymania faktury i oryginału CMR. Lub 5 dni po otrzymaniu faktury po obniżeniu frachtu o "
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        bd = bd + wysokoscwiersza3
        linia = "5%, FAKTURY BEZ PODANEGO KONTA W EUR ORAZ PLN BĘDĄ ZWRACANE BEZ KSIĘGOWANIA"
        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        bd = bd + wysokoscwiersza3
        ' The two free-text remark boxes are printed on one line, joined by a space.
        linia = Me.TextBox51.Text & " " & Me.TextBox52.Text

        e.Graphics.DrawString(linia, czcionka10_00, Brushes.Black, xt, bd, New StringFormat)

        ' The bank and registration footer uses the same java.dll check as the letterhead. It
        ' starts four full rows below the remarks and has a left column and a right column at xt +
        ' 500.
        If Not File.Exists("java.dll") Then

            bd = bd + wysokoscwiersza3 + wysokoscwiersza3 + wysokoscwiersza3 + wysokoscwiersza3
            linia = "PEKAO S.A. O/Przykładowo Nr 00 0000 0000 0000 0000 0000 0000 PLN"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt, bd, New StringFormat)
            bd = bd + wysokoscwiersza3
            linia = "PEKAO S.A. Nr PL 00 0000 0000 0000 0000 0000 0001 EUR"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt, bd, New StringFormat)
            linia = "NIP 000-000-00-00"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt + 500, bd, New StringFormat)
            bd = bd + wysokoscwiersza3
            linia = "PEKAO S.A. Nr PL 00 0000 0000 0000 0000 0000 0002 GBP"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt, bd, New StringFormat)
            linia = "NIP UE: PL 0000000000"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt + 500, bd, New StringFormat)
            bd = bd + wysokoscwiersza3
            linia = "SWIFT: PKOPPLPW"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt, bd, New StringFormat)
            linia = "Regon 000000000"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt + 500, bd, New StringFormat)
            bd = bd + wysokoscwiersza3
            linia = "KRS 0000000000"
            e.Graphics.DrawString(linia, czcionka8_00, Brushes.Black, xt + 500, bd, New StringFormat)
        End If

        ' This image is placed near the bottom right at a fixed point, and only if the file exists
        ' in the working directory.
        If File.Exists("9001.jpg") Then
            Dim obrazek As System.Drawing.Image = Image.FromFile("9001.jpg")
            e.Graphics.DrawImage(obrazek, New Point(650, 1030))
            obrazek.Dispose()
        End If

        Licznik_etykiet = Licznik_etykiet + 1

        ' Only one page is printed. The same handler would redraw the same content if more pages
        ' were requested.
        e.HasMorePages = False

        e.Graphics.ResetTransform()
        For Each czcionka As System.Drawing.Font In {czcionka8D, czcionka8, czcionka7_50, czcionka8_00, czcionka8_50, czcionka9_00, czcionka10_00, czcionka11_00, czcionka12_00,
                czcionka8D_pogr, czcionka8_00_pogr, czcionka8_50_pogr, czcionka9_00_pogr, czcionka10_00_pogr, czcionka11_00_pogr, czcionka12_00_pogr, czcionka10_00_pogrpodkr}
            czcionka.Dispose()
        Next
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' When the box is full and nothing is selected, one character after the caret is selected,
        ' so the next typed key replaces it instead of being refused by MaxLength.
        If Me.TextBox4.Text.Length = Me.TextBox4.MaxLength And Me.TextBox4.SelectedText = "" Then
            Me.TextBox4.SelectionLength = 1
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        ' TextBox3 gets the same overwrite behaviour as TextBox4. TextBox3 also feeds the place
        ' line and the year part of the order number.
        If Me.TextBox3.Text.Length = Me.TextBox3.MaxLength And Me.TextBox3.SelectedText = "" Then
            Me.TextBox3.SelectionLength = 1
        End If
    End Sub

    Private Sub TextBox4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyUp
        ' Every key release passes the box and the key data to glowna.txtbox_date.
        glowna.txtbox_date(TextBox4, e)

    End Sub

    Private Sub TextBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
        glowna.txtbox_date(TextBox3, e)
    End Sub

    ''' <summary>
    ''' Runs after each key release and rescans the whole text, cutting it at the first character
    ''' that breaks the amount format. After each cut the caret is moved to the end.
    ''' </summary>
    Private Sub TextBox53_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox53.KeyUp
        Dim licz_cyfr_postkr As Integer = 0
        Dim poz As Integer = 0
        With TextBox53
            ' The end value of the loop is fixed when the loop starts, so after a cut i can pass
            ' the new length. Mid then returns "", which falls to the Else branch, and that branch
            ' keeps the text unchanged.
            For i = 1 To Len(.Text)
                If IsNumeric(Mid(.Text, i, 1)) Or Mid(.Text, i, 1) = "," Or Mid(.Text, i, 1) = Chr(160) Then
                    ' A leading comma gets a "0" in front of it, so ",5" becomes "0,5".
                    If Mid(.Text, 1, 1) = "," Then
                        .Text = "0" + .Text
                        .SelectionStart = .Text.Length
                    End If

                    If Mid(.Text, i, 1) = "," Then
                        licz_cyfr_postkr = licz_cyfr_postkr + 1
                        poz = i
                    End If

                    ' A second comma cuts the text just before it. For example, "1,2,3" finds its
                    ' second comma at i = 4 and becomes "1,2".
                    If licz_cyfr_postkr = 2 Then
                        licz_cyfr_postkr = 1
                        .Text = Mid(.Text, 1, i - 1)
                        .SelectionStart = .Text.Length
                    End If
                    ' Checked only at the last character, with poz holding the position of the
                    ' comma. For "12,345", poz = 3 and the length 6 is more than 5, so the text is
                    ' cut to "12,34".
                    If i = Len(.Text) And Len(.Text) > poz + 2 And poz > 0 Then
                        .Text = Mid(.Text, 1, poz + 2)
                        .SelectionStart = .Text.Length
                    End If
                Else
                    ' Any other character clears the box if it is first, and otherwise cuts the
                    ' text just before it. For example, "12a4" becomes "12".
                    If i = 1 Then
                        .Text = ""
                    Else
                        .Text = Mid(.Text, 1, i - 1)
                        .SelectionStart = .Text.Length
                    End If
                End If
            Next i
        End With
    End Sub

    Private Sub TextBox54_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox54.KeyPress
        ' Backspace (code 8) is always let through. Any other key outside the digit codes 48 to 57
        ' is marked handled, so it never reaches the box.
        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox55 uses the same filter as TextBox54: only the digits 0 to 9 and Backspace are
    ''' accepted.
    ''' </summary>
    Private Sub TextBox55_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox55.KeyPress
        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
