Imports WindowsApplication1

''' <summary>Form1_stara, the transport orders (zl), opened from the main window's Button4.</summary>
Public Class ZleceniaTests
    ''' <summary>
    ''' Read once per class, so the dates inserted and the dates expected in every test are built in
    ''' the current year.
    ''' </summary>
    Private Shared ReadOnly Rok As String = Format(Now, "yyyy")

    ''' <summary>Starts the program with orders ZL-10 and ZL-9 and counter 10, opens Form1_stara and runs krok on it; Esc on the grid closes it.</summary>
    Private Shared Sub Zlecenia(ByVal krok As Action(Of Form1_stara))
        Ui.Run(Sub()
                   Etiuda.Start()
                   ' @p0 is 10 March and @p1 is 1 February of Rok; order 9 is the one with x set
                   ' to 'X', PLN currency and spz 'G'.
                   Sql("insert into zl (rd,nrd,data,kierowca,nr_rej1,nr_rej2,nodb,modb,data_zal,nazwa_zal1,miejscowosc_zal1,nip_kraj_zal1,kraj_zal1,data_roz,nazwa_zal2,miejscowosc_zal2,nip_kraj_zal2,kraj_zal2,rodzaj1,fracht,waluta,spz,tez,x) values " &
                       "('ZL','10',@p0,'KOWALSKI','WA111','WB222','ALFA','KRAKOW',@p0,'HUTA','KATOWICE','PL','POLSKA',@p0,'SKLAD','BERLIN','D','NIEMCY','STAL',1500,'EUR','P',30,'')," &
                       "('ZL','9',@p1,'NOWAK','WA333','','BETA','GDANSK',@p1,'PORT','GDYNIA','PL','POLSKA',@p1,'MAGAZYN','PRAHA','CZ','CZECHY','DREWNO',900,'PLN','G',14,'X')", Rok & "-03-10", Rok & "-02-01")
                   ' The counter is set after the start, so F5 in the tests numbers new orders
                   ' from 10.
                   Glowna.param.Save("Strona1", "LicznikDowodowZL", "10")
                   ' The step is queued before Button4_Click runs, so the form it opens is matched
                   ' to it; if krok throws, Ui's Tick records the error and closes the form, and
                   ' otherwise Escape on the grid closes it.
                   Ui.Dialog(Of Form1_stara)(Sub(f)
                                                 krok(f)
                                                 Ui.Key(f.DataGridView1, Keys.Escape)
                                             End Sub)
                   Ui.Handler(Glowna, "Button4_Click")
               End Sub)
    End Sub

    Private Shared Function Licznik() As String
        ' The file is read again on each call, so this returns what the form last saved, or ""
        ' when the key is missing.
        Return New Ini(IO.Path.Combine(Katalog, "parametr.ini")).Read("Strona1", "LicznikDowodowZL", "")
    End Function

    <Fact>
    Public Sub Otwarcie_pokazuje_zl_wedlug_numeru_i_wybrane_zlecenie()
        Zlecenia(Sub(f)
                     ' 9 comes before 10 here, which a plain text sort of nrd would not give, and
                     ' the first row is loaded into the fields on opening.
                     Assert.Equal({"9", "10"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                     Assert.Equal("9", f.TextBox2.Text)
                     Assert.Equal("NOWAK", f.TextBox5.Text)
                     Assert.Equal("PRAHA", f.TextBox30.Text)
                     ' A fracht of 900 is shown with two decimals and a comma separator.
                     Assert.Equal("900,00", f.TextBox35.Text)
                     Assert.Equal("G", f.ComboBox1.Text)
                     Assert.False(f.TextBox3.Enabled)
                     ' Moving the current cell reloads the fields from that row; data 2025-03-10
                     ' style values appear as dd.MM.yyyy.
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                     Assert.Equal("10", f.TextBox2.Text)
                     Assert.Equal("KOWALSKI", f.TextBox5.Text)
                     Assert.Equal("10.03." & Rok, f.TextBox21.Text)
                     Assert.Equal("P", f.ComboBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Nowe_zlecenie_dostaje_licznik_plus_jeden_a_Esc_je_porzuca()
        Zlecenia(Sub(f)
                     ' F5 adds a blank grid row (3 rows), and Escape in the edited field discards
                     ' it and leaves edit mode.
                     Ui.Key(f.DataGridView1, Keys.F5)
                     Assert.Equal(3, f.DataGridView1.RowCount)
                     Ui.Key(f.TextBox5, Keys.Escape)
                     Assert.Equal(2, f.DataGridView1.RowCount)
                     Assert.False(f.TextBox5.Enabled)
                     Ui.Key(f.DataGridView1, Keys.F5)
                     ' The counter of 10 plus one gives 11, and the date field starts at today.
                     Assert.Equal("11", f.TextBox2.Text)
                     Assert.Equal(Format(Now, "dd.MM.yyyy"), f.TextBox3.Text)
                     f.TextBox5.Text = "WISNIEWSKI"
                     f.TextBox11.Text = "GAMMA"
                     f.TextBox15.Text = "LODZ"
                     f.TextBox24.Text = "OPOLE"
                     f.TextBox30.Text = "WIEDEN"
                     f.TextBox31.Text = "WEGIEL"
                     ' Typed with a comma; the database row checked later holds 2100.50.
                     f.TextBox35.Text = "2100,50"
                     f.TextBox36.Text = "EUR"
                     ' PageDown in an edited field saves the order, and the grid is rebuilt in
                     ' number order with focus back on it.
                     Ui.Key(f.TextBox37, Keys.PageDown)
                     Assert.Equal({"9", "10", "11"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                     Assert.False(f.TextBox5.Enabled)
                     Assert.True(f.DataGridView1.Focused)
                 End Sub)
        ' spz and tez are not typed here, so 'P' and 0 are the values the new row gets without
        ' them.
        Assert.Equal("ZL|" & Format(Now, "yyyy-MM-dd") & "|WISNIEWSKI|GAMMA|LODZ|OPOLE|WIEDEN|WEGIEL|2100.50|EUR|P|0",
                     Sql("select concat_ws('|',rd,data,kierowca,nodb,modb,miejscowosc_zal1,miejscowosc_zal2,rodzaj1,fracht,waluta,spz,tez) from zl where nrd='11'"))
        Assert.Equal(3L, Convert.ToInt64(Sql("select count(*) from zl")))
        ' After the save, the counter stays at the number given out.
        Assert.Equal("11", Licznik())
    End Sub

    <Fact>
    Public Sub Edycja_zapisuje_zmienione_pola()
        Zlecenia(Sub(f)
                     ' F4 edits the current row, which is order 9 on opening.
                     Ui.Key(f.DataGridView1, Keys.F4)
                     Assert.True(f.TextBox11.Enabled)
                     f.TextBox11.Text = "BETA BIS"
                     f.TextBox27A.Text = "HALA 2"
                     f.TextBox35.Text = "950,00"
                     Ui.Key(f.TextBox11, Keys.PageDown)
                     Assert.Equal("BETA BIS", f.DataGridView1.Rows(0).Cells(1).Value)
                     Assert.False(f.TextBox11.Enabled)
                 End Sub)
        ' Fields that were not edited, such as the driver and x, keep their stored values.
        Assert.Equal("BETA BIS|HALA 2|950.00|NOWAK|X", Sql("select concat_ws('|',nodb,nazwa_zal2,fracht,kierowca,x) from zl where nrd='9'"))
        Assert.Equal("ALFA", Sql("select nodb from zl where nrd='10'"))
    End Sub

    <Fact>
    Public Sub Kasowanie_po_T_usuwa_a_po_N_zostawia_i_cofa_licznik_ostatniego()
        Zlecenia(Sub(f)
                     ' Each Dialog step answers the confirmation window that the next F8 opens; N
                     ' keeps both rows.
                     Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.N))
                     Ui.Key(f.DataGridView1, Keys.F8)
                     Assert.Equal(2, f.DataGridView1.RowCount)
                     Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                     Ui.Key(f.DataGridView1, Keys.F8)
                     Assert.Equal(1, f.DataGridView1.RowCount)
                     ' Deleting 9 moves the fields to 10 and leaves the counter at 10, while
                     ' deleting 10 below brings it to 9, so in these cases the counter drops only
                     ' when the deleted number equals it.
                     Assert.Equal("10", f.TextBox2.Text)
                     Assert.Equal("10", Licznik())
                     Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                     Ui.Key(f.DataGridView1, Keys.F8)
                     Assert.Equal(0, f.DataGridView1.RowCount)
                 End Sub)
        ' The question names the order as rd-nrd.
        Assert.Equal("_oknotn_: Czy chcesz wykasować zlecenie ZL-10", Ui.Okna.Last)
        Assert.Equal(0L, Convert.ToInt64(Sql("select count(*) from zl")))
        Assert.Equal("9", Licznik())
    End Sub

    <Fact>
    Public Sub Spacja_przelacza_X()
        Zlecenia(Sub(f)
                     Ui.Key(f.DataGridView1, Keys.Space)
                     Assert.Equal("", f.DataGridView1.Rows(0).Cells(5).Value)
                     Assert.Equal("", Sql("select x from zl where nrd='9'"))
                     Ui.Key(f.DataGridView1, Keys.Space)
                     Assert.Equal("X", f.DataGridView1.Rows(0).Cells(5).Value)
                 End Sub)
        Assert.Equal("X", Sql("select x from zl where nrd='9'"))
        Assert.Equal("", Sql("select x from zl where nrd='10'"))
    End Sub

    <Fact>
    Public Sub Druk_jednej_strony_zlecenia()
        Dim pdf = RaportyTests.Wydruk(Sub()
                                          Zlecenia(Sub(f)
                                                       ' Zamknij is queued before F9, so it closes the
                                                       ' printer prompt that F9 shows.
                                                       Ui.Zamknij()
                                                       Ui.Key(f.DataGridView1, Keys.F9)
                                                       Assert.Equal("_okno_: Przygotuj drukarke", Ui.Okna.Last)
                                                   End Sub)
                                      End Sub)
        Assert.Contains("ZLECENIE TRANSPORTOWE NR 9/" & Rok, pdf)
        Assert.Contains("PORT, GDYNIA, PL POLSKA", pdf)
        Assert.Contains("MAGAZYN, PRAHA, CZ CZECHY", pdf)
        Assert.Contains("DREWNO", pdf)
        ' ChrW(12) is the form feed, so exactly one means one printed page.
        Assert.Equal(1, pdf.Count(Function(c) c = ChrW(12)))
    End Sub

    <Fact>
    Public Sub Enter_na_kodzie_wpisuje_miejscowosc_i_kraj_tylko_do_pustego_pola()
        Zlecenia(Sub(f)
                     Ui.Key(f.DataGridView1, Keys.F4)
                     f.TextBox14.Text = "87-100"
                     ' Each target field is emptied first, because Enter on a postal code fills
                     ' the town only when the field is empty.
                     f.TextBox15.Text = ""
                     Ui.Key(f.TextBox14, Keys.Enter)
                     Assert.Equal("TORUŃ", f.TextBox15.Text)
                     f.TextBox23.Text = "00-001"
                     f.TextBox24.Text = ""
                     Ui.Key(f.TextBox23, Keys.Enter)
                     Assert.Equal("WARSZAWA", f.TextBox24.Text)
                     f.TextBox29.Text = "09-400"
                     ' TextBox30 is not emptied and already holds order 9's town, so it stays
                     ' unchanged.
                     Ui.Key(f.TextBox29, Keys.Enter)
                     Assert.Equal("PRAHA", f.TextBox30.Text)
                     f.TextBox25.Text = "D"
                     f.TextBox26.Text = ""
                     Ui.Key(f.TextBox25, Keys.Enter)
                     Assert.Equal("NIEMCY", f.TextBox26.Text)
                     f.TextBox30A.Text = "XX"
                     f.TextBox30B.Text = ""
                     ' A country code with no match leaves the name empty, and Escape then
                     ' discards the edit and reloads order 9, whose country is POLSKA.
                     Ui.Key(f.TextBox30A, Keys.Enter)
                     Assert.Equal("", f.TextBox30B.Text)
                     Ui.Key(f.TextBox30A, Keys.Escape)
                     Assert.Equal("POLSKA", f.TextBox26.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Data_niemozliwa_zatrzymuje_kursor_w_polu()
        Zlecenia(Sub(f)
                     Ui.Key(f.DataGridView1, Keys.F4)
                     ' Focus is set first so ActiveControl shows whether Enter moved on: an
                     ' impossible date keeps the cursor and is not suppressed, while a valid one
                     ' moves to TextBox21A.
                     f.TextBox21.Focus()
                     f.TextBox21.Text = "31.02." & Rok
                     Assert.False(Ui.Key(f.TextBox21, Keys.Enter).SuppressKeyPress)
                     Assert.Same(f.TextBox21, f.ActiveControl)
                     f.TextBox21.Text = "28.02." & Rok
                     Ui.Key(f.TextBox21, Keys.Enter)
                     Assert.Same(f.TextBox21A, f.ActiveControl)
                     f.TextBox27.Focus()
                     f.TextBox27.Text = "01.13." & Rok
                     Ui.Key(f.TextBox27, Keys.Enter)
                     Assert.Same(f.TextBox27, f.ActiveControl)
                     f.TextBox3.Focus()
                     f.TextBox3.Text = "32.01." & Rok
                     Ui.Key(f.TextBox3, Keys.Enter)
                     Assert.Same(f.TextBox3, f.ActiveControl)
                     ' A valid date outside the current year raises a message, closed by the
                     ' queued Zamknij, and the cursor then moves on to TextBox5.
                     f.TextBox3.Text = "01.01.2020"
                     Ui.Zamknij()
                     Ui.Key(f.TextBox3, Keys.Enter)
                     Assert.Equal("_okno_: POMYLONO DATE !!!", Ui.Okna.Last)
                     Assert.Same(f.TextBox5, f.ActiveControl)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Strzalka_w_gore_wraca_do_poprzedniego_pola()
        Zlecenia(Sub(f)
                     Ui.Key(f.DataGridView1, Keys.F4)
                     f.TextBox11.Focus()
                     ' Up goes to the previous field in the form's own order, which is TextBox7
                     ' from TextBox11 and TextBox16 from TextBox21.
                     Ui.Key(f.TextBox11, Keys.Up)
                     Assert.Same(f.TextBox7, f.ActiveControl)
                     f.TextBox21.Focus()
                     Ui.Key(f.TextBox21, Keys.Up)
                     Assert.Same(f.TextBox16, f.ActiveControl)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Nowe_zlecenie_przy_pustym_liczniku_dostaje_numer_1()
        Zlecenia(Sub(f)
                     ' The counter is emptied while the form is open, so F5 reads it then and
                     ' gives 1, and the save stores 1.
                     Glowna.param.Save("Strona1", "LicznikDowodowZL", "")
                     Ui.Key(f.DataGridView1, Keys.F5)
                     Assert.Equal("1", f.TextBox2.Text)
                     f.TextBox11.Text = "DELTA"
                     Ui.Key(f.TextBox11, Keys.PageDown)
                 End Sub)
        Assert.Equal("DELTA", Sql("select nodb from zl where nrd='1'"))
        Assert.Equal("1", Licznik())
    End Sub

    <Fact>
    Public Sub Zlecenie_bez_daty_ma_puste_pole_a_data_NULL_nie_blokuje_polaczenia()
        Zlecenia(Sub(f)
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                     Ui.Key(f.DataGridView1, Keys.F4)
                     ' The empty date on order 10 is saved with PageDown; moving away and back
                     ' shows it reloaded as empty.
                     f.TextBox27.Text = ""
                     Ui.Key(f.TextBox27A, Keys.PageDown)
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                     Assert.Equal("", f.TextBox27.Text)
                     Sql("update zl set data_zal=NULL where nrd='9'")
                     ' A NULL data_zal on order 9 makes moving to that row throw, and the next
                     ' move must still load order 10 over the same connection.
                     Assert.Throws(Of System.Data.SqlTypes.SqlNullValueException)(Sub() f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0))
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                     Assert.Equal("KOWALSKI", f.TextBox5.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Druk_przy_pustym_polu_firmy_nie_blokuje_polaczenia()
        Zlecenia(Sub(f)
                     ' With www NULL, the two Zamknij steps close the two windows that F9 raises,
                     ' and moving rows afterwards must still load data.
                     Sql("update firma set www=NULL")
                     Ui.Zamknij()
                     Ui.Zamknij()
                     Ui.Key(f.DataGridView1, Keys.F9)
                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                     Assert.Equal("KOWALSKI", f.TextBox5.Text)
                 End Sub)
    End Sub
End Class
