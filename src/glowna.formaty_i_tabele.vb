' Helpers on the main form fall into four groups. Two click handlers open modal dialogs, one of
' them chosen by the state of the shared MySQL connection. Character-by-character string rewriters
' handle quoting and decimal separators, and a hex XOR encoder is paired with its decoder.
' Day-first date converters sit beside an as-you-type date mask for a TextBox. Table-creation
' routines share the form's sql and myCommand fields: each overwrites sql, assigns it to
' myCommand.CommandText and executes it, so myCommand must already be bound to an open connection
' before any of them runs.
Imports MySql.Data.MySqlClient

Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Branches on the shared conn: while it is Closed, the _okno_ dialog is shown after its Label1
    ''' text is set; otherwise o_firmie is shown. ShowDialog is modal, so the handler does not
    ''' return until the chosen dialog closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If conn.State = ConnectionState.Closed Then
            _okno_.Label1.Text = "firma@firma.example"
            _okno_.ShowDialog()
        Else
            o_firmie.ShowDialog()

        End If
    End Sub
    ''' <summary>
    ''' Opens the connect dialog modally on every click, whatever the connection state.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        connect.ShowDialog()

    End Sub
    ''' <summary>
    ''' Rebuilds the value one character at a time, doubling each backslash and putting a backslash
    ''' before each single quote, so the text can sit inside a single-quoted MySQL string literal.
    ''' Example: a'b\c becomes a\'b\\c. All other characters pass through unchanged.
    ''' </summary>
    Function format_utf(ByVal wartosc)
        Dim tekst As String
        Dim i As Int16
        Dim letter As String

        tekst = ""

        i = 0

        letter = ""


        ' The counter is Int16, so an input longer than 32767 characters overflows the loop
        ' variable.
        For i = 1 To Len(wartosc)
            letter = Mid(wartosc, i, 1)


            Select Case letter

                Case "\"

                    letter = "\\"



                Case "'"

                    letter = "\'"

            End Select

            tekst = tekst + letter

        Next
        Return tekst

    End Function
    ''' <summary>
    ''' Inverse of XOREncryption: reads DataIn as consecutive two-digit hex pairs, XORs each byte
    ''' with a key character and turns the result back into a character with Chr. An empty key makes
    ''' the Mod divide by zero. An empty DataIn skips the loop and returns the unassigned
    ''' strDataOut, which is Nothing.
    ''' </summary>
    Public Function XORDecryption(ByVal CodeKey As String, ByVal DataIn As String) As String

        Dim lonDataPtr As Long
        Dim strDataOut As String
        Dim intXOrValue1 As Integer
        Dim intXOrValue2 As Integer

        ' One pass per hex pair, so lonDataPtr counts decoded characters, and pair n starts at hex
        ' position 2n-1.
        For lonDataPtr = 1 To Len(DataIn) / 2
            intXOrValue1 = Val("&H" & Mid(DataIn, 2 * lonDataPtr - 1, 2))
            ' The key index (n Mod keylength)+1 matches the encoder's, so both sides pair
            ' character n with the same key character. With key AB, character 1 uses B and
            ' character 2 uses A.
            intXOrValue2 = Asc(Mid(CodeKey, lonDataPtr Mod Len(CodeKey) + 1, 1))
            strDataOut = strDataOut & Chr(intXOrValue1 Xor intXOrValue2)
        Next
        Return strDataOut
    End Function
    ''' <summary>
    ''' XORs each character code of DataIn with a cycling key character and appends the result as
    ''' two uppercase hex digits. The output is always twice the input length while each XOR result
    ''' is at most 255. Round-tripping through XORDecryption with the same key holds only while
    ''' results fit in two hex digits, because the decoder reads fixed pairs.
    ''' </summary>
    Public Function XOREncryption(ByVal CodeKey As String, ByVal DataIn As String) As String

        Const Key As Integer = 1

        Dim lonDataPtr As Long
        Dim strDataOut As String
        Dim intXOrValue1 As Integer
        Dim intXOrValue2 As Integer
        Dim lonDataLen As Long
        Dim intXOrResult As Integer
        Dim XorEncryptionHex As String

        lonDataLen = Len(DataIn)

        ' Key is the 1-based start position for Mid, not part of the cipher key.
        lonDataPtr = Key

        While lonDataPtr <= lonDataLen
            intXOrValue1 = Asc(Mid(DataIn, lonDataPtr, 1))
            ' The first data character uses key position 2 (1 Mod len + 1), and key position 1
            ' comes last in each cycle. The decoder must keep this same offset.
            intXOrValue2 = Asc(Mid(CodeKey, lonDataPtr Mod Len(CodeKey) + 1, 1))
            intXOrResult = intXOrValue1 Xor intXOrValue2
            XorEncryptionHex = Hex(intXOrResult)
            ' Hex drops leading zeros, so single digits are padded to keep every character at
            ' exactly two hex digits. Example: A (65) XOR B (66) = 3, giving Hex 3, which is
            ' padded to 03.
            If Len(XorEncryptionHex) = 1 Then XorEncryptionHex = "0" + XorEncryptionHex
            strDataOut = strDataOut & XorEncryptionHex
            lonDataPtr = lonDataPtr + 1
        End While
        Return strDataOut
    End Function
    ''' <summary>
    ''' Turns day-first text dd.mm.yyyy into yyyy-mm-dd, the text form MySQL accepts for DATE
    ''' columns. Only fixed positions are read: day 1–2, month 4–5, year 7–10. The separator
    ''' characters at positions 3 and 6 are ignored, and nothing is validated.
    ''' </summary>
    Function txt_to_date(ByVal txt)
        Return Mid(txt, 7, 4) + "-" + Mid(txt, 4, 2) + "-" + Mid(txt, 1, 2)
    End Function
    ''' <summary>
    ''' Same fixed positions as txt_to_date, reordered into mm/dd/yyyy.
    ''' </summary>
    Function txt_to_date2(ByVal txt)
        Return Mid(txt, 4, 2) + "/" + Mid(txt, 1, 2) + "/" + Mid(txt, 7, 4)
    End Function
    ''' <summary>
    ''' As-you-type mask for a dd.mm.yyyy date, run against the whole box text after a key event.
    ''' Every position is checked against its allowed characters, and on the first bad character the
    ''' text is cut back to what precedes it. It then inserts the separator dots and moves the caret
    ''' past them unless the key was Left, Backspace or Delete. Nothing is returned.
    ''' </summary>
    Function txtbox_date(ByVal tbox As TextBox, ByVal e As KeyEventArgs)
        Dim valid As Boolean

        ' The upper bound is taken once, from the text length before any truncation, so later
        ' passes may look at positions past the new end. There Mid yields an empty string, which
        ' fails its check and truncates to the same prefix again.
        For i As Integer = 1 To Len(tbox.Text)
            valid = True
            If i = 1 Then
                If Mid(tbox.Text, 1, 1) = "0" Or Mid(tbox.Text, 1, 1) = "1" _
                Or Mid(tbox.Text, 1, 1) = "2" Or Mid(tbox.Text, 1, 1) = "3" Then
                Else
                    valid = False
                End If
            End If
            If i = 2 Then
                ' And binds tighter than Or, so this reads as (first is not 3 and second is a
                ' digit) or (first is 3 and second is 0 or 1). Typing 35 is cut back to 3, while
                ' 29 and 00 pass.
                If (Not Mid(tbox.Text, 1, 1) = "3") And IsNumeric(Mid(tbox.Text, 2, 1)) _
                    Or Mid(tbox.Text, 1, 1) = "3" And (Mid(tbox.Text, 2, 1) = "0" Or Mid(tbox.Text, 2, 1) = "1") Then
                Else
                    valid = False
                End If
            End If
            If i = 3 Then
                If Mid(tbox.Text, 3, 1) = "." Then
                Else
                    valid = False
                End If
            End If
            If i = 4 Then
                If Mid(tbox.Text, 4, 1) = "0" Or Mid(tbox.Text, 4, 1) = "1" Then
                Else
                    valid = False
                End If
            End If
            If i = 5 Then
                ' Month check mirrors the day check: with a leading 0 any digit passes, and with a
                ' leading 1 only 0, 1 or 2 pass.
                If Mid(tbox.Text, 4, 1) = "0" And IsNumeric(Mid(tbox.Text, 5, 1)) _
                Or Mid(tbox.Text, 4, 1) = "1" And (Mid(tbox.Text, 5, 1) = "0" Or Mid(tbox.Text, 5, 1) = "1" Or Mid(tbox.Text, 5, 1) = "2") Then
                Else
                    valid = False
                End If
            End If
            If i = 6 Then
                If Mid(tbox.Text, 6, 1) = "." Then
                Else
                    valid = False
                End If
            End If
            If i = 7 Then
                ' The year must start with 1 or 2, and its second digit must be 0, 1 or 9 (next
                ' check). That admits 10xx, 19xx, 20xx, 21xx and 29xx.
                If Mid(tbox.Text, 7, 1) = "1" Or Mid(tbox.Text, 7, 1) = "2" Then
                Else
                    valid = False
                End If
            End If
            If i = 8 Then
                If Mid(tbox.Text, 8, 1) = "0" Or Mid(tbox.Text, 8, 1) = "1" Or Mid(tbox.Text, 8, 1) = "9" Then
                Else
                    valid = False
                End If
            End If
            If i = 9 Then
                If IsNumeric(Mid(tbox.Text, 9, 1)) Then
                Else
                    valid = False
                End If
            End If
            If i = 10 Then
                If IsNumeric(Mid(tbox.Text, 10, 1)) Then
                Else
                    valid = False
                End If
            End If
            ' Truncation keeps characters 1 to i-1 and puts the caret at the end. A bad first
            ' character empties the box.
            If valid Then
            Else
                If i = 1 Then
                    tbox.Text = ""
                Else
                    tbox.Text = Mid(tbox.Text, 1, i - 1)
                    tbox.SelectionStart = tbox.Text.Length
                End If
            End If
        Next
        ' After two or five valid characters the dot is appended, so typing 12 shows 12. with the
        ' caret after the dot. Skipping this for Backspace, Delete and Left lets the user erase
        ' back through a dot without it being re-added.
        If (Len(tbox.Text) = 2 Or Len(tbox.Text) = 5) And (Not e.KeyData = Keys.Left) And (Not e.KeyData = Keys.Back) And (Not e.KeyData = Keys.Delete) Then
            tbox.Text = (tbox.Text + ".")
            tbox.SelectionStart = tbox.Text.Length
        End If
        ' Keeps the caret from resting just before a separator by stepping over the dot at
        ' position 3 or 6, under the same key exclusions.
        If tbox.SelectionStart = 2 And (Not e.KeyData = Keys.Left) And (Not e.KeyData = Keys.Back) And (Not e.KeyData = Keys.Delete) Then
            tbox.SelectionStart = 3
        End If
        If tbox.SelectionStart = 5 And (Not e.KeyData = Keys.Left) And (Not e.KeyData = Keys.Back) And (Not e.KeyData = Keys.Delete) Then
            tbox.SelectionStart = 6
        End If

    End Function
    ''' <summary>
    ''' Normalises a number typed with a decimal comma for parsing: commas become dots and
    ''' characters with code 160 are dropped. Example: 1 234,50 with a code-160 group separator
    ''' becomes 1234.50. Spaces with other codes are kept.
    ''' </summary>
    Function format_liczby(ByVal wartosc)
        Dim tekst As String
        Dim i As Int16
        Dim letter As String

        tekst = ""

        i = 0

        letter = ""


        For i = 1 To Len(wartosc)
            letter = Mid(wartosc, i, 1)


            Select Case letter

                Case ","


                    letter = "."



                Case Chr(160)

                    letter = ""

            End Select

            tekst = tekst + letter

        Next
        Return tekst

    End Function
    ''' <summary>
    ''' Swaps every dot for a comma, the reverse direction of przecinek_na_kropka. Example: 12.5
    ''' becomes 12,5. The Int16 counter limits input to 32767 characters.
    ''' </summary>
    Function kropka_na_przecinek(ByVal wartosc)
        Dim tekst As String
        Dim i As Int16
        Dim letter As String

        tekst = ""

        i = 0

        letter = ""


        For i = 1 To Len(wartosc)
            letter = Mid(wartosc, i, 1)


            Select Case letter

                Case "."

                    letter = ","


            End Select

            tekst = tekst + letter

        Next
        Return tekst

    End Function
    ''' <summary>
    ''' Swaps every comma for a dot, as format_liczby does but without removing code-160 characters.
    ''' </summary>
    Function przecinek_na_kropka(ByVal wartosc)
        Dim tekst As String
        Dim i As Int16
        Dim letter As String

        tekst = ""

        i = 0

        letter = ""


        For i = 1 To Len(wartosc)
            letter = Mid(wartosc, i, 1)


            Select Case letter

                Case ","

                    letter = "."

            End Select

            tekst = tekst + letter

        Next
        Return tekst

    End Function
    ''' <summary>
    ''' Creates table zt as a MyISAM table in utf8 with Polish collation. All columns are nullable
    ''' and there is no key or index. It has the zl columns plus DATA2, weights and second and third
    ''' place sets for both loading points, FRACHT_KM, PODJAZD and OPERATOR.
    ''' </summary>
    Function utworz_zt()

        sql = "CREATE TABLE `zt`(`RD` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`NRD` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`DATA` date DEFAULT NULL,`DATA2` date DEFAULT NULL,`KIEROWCA` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ1` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ2` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`REGON` varchar(13) COLLATE utf8_polish_ci DEFAULT NULL,`ODB` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`NODB` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`NODB1` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`UODB` varchar(25) COLLATE utf8_polish_ci DEFAULT NULL,`KODB` varchar(6) COLLATE utf8_polish_ci DEFAULT NULL,`MODB` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`ZAP` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_ZAL` date DEFAULT NULL,`NAZWA_ZAL1` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`ULICA_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ_ZAL1` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`WAGA_ZAL1` varchar(2) COLLATE utf8_polish_ci DEFAULT NULL,`KOD2_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC2_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ2_ZAL1` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ2_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`WAGA2_ZAL1` varchar(2) COLLATE utf8_polish_ci DEFAULT NULL,`KOD3_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC3_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ3_ZAL1` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ3_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`WAGA3_ZAL1` varchar(2) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_ROZ` date DEFAULT NULL,`NAZWA_ZAL2` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`ULICA_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ_ZAL2` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD2_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC2_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ2_ZAL2` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ2_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD3_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC3_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ3_ZAL2` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ3_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ1` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ2` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`UWAGI1` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`UWAGI2` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`FRACHT` double(14,2) DEFAULT NULL,`FRACHT_KM` int(6) DEFAULT NULL,`PODJAZD` int(6) DEFAULT NULL,`WALUTA` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`SPZ` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`TEZ` int(3) DEFAULT NULL,`OPERATOR` varchar(2) COLLATE utf8_polish_ci DEFAULT NULL,`X` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`R_DATA` date DEFAULT NULL,`R_CZAS` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"
        myCommand.CommandText = sql
        ' There is no IF NOT EXISTS, so running this against a database that already has the table
        ' raises a MySqlException from the command. Callers must create each table only once or
        ' handle that error.
        myCommand.ExecuteScalar()


    End Function
    ''' <summary>
    ''' Creates table zl with the same layout rules as zt, but with a single place per loading point
    ''' and no DATA2, FRACHT_KM, PODJAZD or OPERATOR. It overwrites the shared sql field.
    ''' </summary>
    Function utworz_zl()

        sql = "CREATE TABLE `zl`(`RD` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`NRD` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`DATA` date DEFAULT NULL,`KIEROWCA` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ1` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ2` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`REGON` varchar(13) COLLATE utf8_polish_ci DEFAULT NULL,`ODB` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`NODB` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`NODB1` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`UODB` varchar(25) COLLATE utf8_polish_ci DEFAULT NULL,`KODB` varchar(6) COLLATE utf8_polish_ci DEFAULT NULL,`MODB` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`ZAP` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_ZAL` date DEFAULT NULL,`NAZWA_ZAL1` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`ULICA_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ_ZAL1` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ_ZAL1` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_ROZ` date DEFAULT NULL,`NAZWA_ZAL2` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`ULICA_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`KOD_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`MIEJSCOWOSC_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NIP_KRAJ_ZAL2` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`KRAJ_ZAL2` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ1` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ2` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`UWAGI1` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`UWAGI2` varchar(80) COLLATE utf8_polish_ci DEFAULT NULL,`FRACHT` double(14,2) DEFAULT NULL,`WALUTA` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`SPZ` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`TEZ` int(3) DEFAULT NULL,`X` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`R_DATA` date DEFAULT NULL,`R_CZAS` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
    ''' <summary>
    ''' Creates table zo, one row per ODB code, holding name, address, bank data, paired WN/MA
    ''' double(15,2) amounts, contact, credit and flag columns. Like the other creators it fails if
    ''' zo already exists.
    ''' </summary>
    Function utworz_zo()

        sql = "CREATE TABLE `zo`(`ODB` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`NODB` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`NODB1` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`UODB` varchar(25) COLLATE utf8_polish_ci DEFAULT NULL,`KODB` varchar(6) COLLATE utf8_polish_ci DEFAULT NULL,`MODB` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`BODB` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`NRBO` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`BOWN` double(15,2) DEFAULT NULL,`BOMA` double(15,2) DEFAULT NULL,`OBNAWN` double(15,2) DEFAULT NULL,`OBNAMA` double(15,2) DEFAULT NULL,`OBWN` double(15,2) DEFAULT NULL,`OBMA` double(15,2) DEFAULT NULL,`POWN` double(15,2) DEFAULT NULL,`POMA` double(15,2) DEFAULT NULL,`NIP_KRAJ` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`REGON` varchar(13) COLLATE utf8_polish_ci DEFAULT NULL,`NIP1` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`TEL` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`NOTES` varchar(60) COLLATE utf8_polish_ci DEFAULT NULL,`K_E` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`KIER` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`SPZ` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`TEZ` int(3) DEFAULT NULL,`RABAT` double(6,2) DEFAULT NULL,`KREDYT` int(9) DEFAULT NULL,`KARENCJA` int(3) DEFAULT NULL,`KOMU` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`AUTO` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`POZIOM` int(1) DEFAULT NULL,`STOPA` varchar(8) COLLATE utf8_polish_ci DEFAULT NULL,`KOPIE` int(1) DEFAULT NULL,`RD` varchar(3) COLLATE utf8_polish_ci DEFAULT NULL,`R_DATA` date DEFAULT NULL,`E_MAIL` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`E_UWAGI` varchar(50) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_KON` date DEFAULT NULL,`NR_INI` varchar(1) COLLATE utf8_polish_ci DEFAULT NULL,`DATA_INI` date DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
    ''' <summary>
    ''' Creates table flota, linking an LP number and NAZWISKO with the NR_REJ1 and NR_REJ2
    ''' registrations used in zt and zl.
    ''' </summary>
    Function utworz_flota()

        sql = "CREATE TABLE `flota`(`LP` int(4) DEFAULT NULL,`NAZWISKO` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ1` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`NR_REJ2` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
    ''' <summary>
    ''' Creates table kierowcy. BADANIA and UPRAWNIENIA_DATA are DATE columns, so values written
    ''' there need the yyyy-mm-dd form produced by txt_to_date.
    ''' </summary>
    Function utworz_kierowcy()

        sql = "CREATE TABLE `kierowcy`(`LP` int(4) DEFAULT NULL,`NAZWISKO` varchar(40) COLLATE utf8_polish_ci DEFAULT NULL,`DOWOD` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`PASZPORT` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`BADANIA` date DEFAULT NULL,`TELEFON` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`EURO` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`UPRAWNIENIA` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL,`UPRAWNIENIA_DATA` date DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
    ''' <summary>
    ''' Creates table pojazd1, keyed in practice by LP and NR_REJ1. WAZNOSC_OC and PRZEGLAD are
    ''' varchar here, so they take free text rather than MySQL dates.
    ''' </summary>
    Function utworz_pojazd1()

        sql = "CREATE TABLE `pojazd1`(`LP` int(4) DEFAULT NULL,`NR_REJ1` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`VIN` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`WAZNOSC_OC` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`PRZEGLAD` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ_NACZEPY` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`EURO` varchar(20) COLLATE utf8_polish_ci DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
    ''' <summary>
    ''' Creates table pojazd2 for the NR_REJ2 side. It mirrors pojazd1 with suffixed column names,
    ''' but has no EURO column.
    ''' </summary>
    Function utworz_pojazd2()

        sql = "CREATE TABLE `pojazd2`(`LP` int(4) DEFAULT NULL,`NR_REJ2` varchar(10) COLLATE utf8_polish_ci DEFAULT NULL,`VIN2` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`WAZNOSC_OC2` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`PRZEGLAD2` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL,`RODZAJ_NACZEPY2` varchar(30) COLLATE utf8_polish_ci DEFAULT NULL) ENGINE=MyISAM DEFAULT CHARSET=utf8 COLLATE=utf8_polish_ci;"

        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
    End Function
End Class
