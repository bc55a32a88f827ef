Imports WindowsApplication1

''' <summary>form3, the transport register, opened from the main window's Button2.</summary>
Public Class EwidencjaTests
    ''' <summary>
    ''' Tests the transport register window, form3, by driving it through keys and checking both its
    ''' controls and the zt table. Every test goes through Ewidencja: it starts the program on an
    ''' empty database, adds contractor K1 (ALFA) and three orders, and hands the test's step to
    ''' Ui.Dialog before Button2_Click opens form3. The step runs while form3 is open and ends with
    ''' Esc on the grid. Assertions placed after Ewidencja returns read the database once the form
    ''' has gone. Dates are built from Rok, so the expected values follow the current year.
    ''' </summary>
    Private Shared ReadOnly Rok As String = Format(Now, "yyyy")

    ''' <summary>Starts the program with three orders and contractor ALFA, opens form3 and runs krok on it; Esc on the grid closes it.</summary>
    Private Shared Sub Ewidencja(ByVal krok As Action(Of form3))
        ' Etiuda.Start drops and recreates the database, so the seed rows must be inserted after
        ' it, inside the same Ui.Run.
        Ui.Run(Sub()
                   Etiuda.Start()
                   Sql("insert into zo (odb,nodb,nodb1,uodb,kodb,modb,nip_kraj,regon,spz,tez) values ('K1','ALFA','ALFA SP. Z O.O.','RYNEK 1','31-042','KRAKOW','PL','6762000000','P',14)")
                   ' The trailing arguments fill @p0 to @p2 by position: order 3 is dated 5
                   ' January and order 4 is dated 10 January of this year; order 1 is dated 1 June
                   ' of last year and is the only one with x set to 'X'.
                   Sql("insert into zt (rd,nrd,data,data2,kierowca,nr_rej1,nr_rej2,odb,nodb,nip_kraj_zal1,miejscowosc_zal1,nip_kraj_zal2,miejscowosc_zal2,fracht,x) values " &
                       "('ZT','3',@p0,@p0,'NOWAK','WA333','','K1','ALFA','PL','GDANSK','CZ','PRAHA',900,'')," &
                       "('ZT','4',@p1,@p1,'KOWALSKI','WA111','WB222','K1','ALFA','PL','KRAKOW','D','BERLIN',1500,'')," &
                       "('ZT','1',@p2,@p2,'NOWAK','WA333','','K1','ALFA','PL','OPOLE','SK','ZILINA',700,'X')", Rok & "-01-05", Rok & "-01-10", (CInt(Rok) - 1) & "-06-01")
                   ' The form3 step is given to Ui.Dialog before the click below, and its closing
                   ' Esc on the grid is what ends the dialog.
                   Ui.Dialog(Of form3)(Sub(f)
                                           krok(f)
                                           Ui.Key(f.DataGridView1, Keys.Escape)
                                       End Sub)
                   Ui.Handler(Glowna, "Button2_Click")
               End Sub)
    End Sub

    <Fact>
    Public Sub Otwarcie_pokazuje_zt_od_najnowszych_i_wybrane_zlecenie()
        Ewidencja(Sub(f)
                      ' Rows come newest first, and the newest order, nrd 4, is the selected one,
                      ' so its driver, trailer, destination and freight fill the boxes; the
                      ' freight 1500 shows as "1500,00" with a decimal comma.
                      Assert.Equal({"10.01." & Rok, "05.01." & Rok, "01.06." & (CInt(Rok) - 1)}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                      Assert.Equal("4", f.TextBox2.Text)
                      Assert.Equal("KOWALSKI", f.ComboBox3.Text)
                      Assert.Equal("WB222", f.TextBox7.Text)
                      Assert.Equal("BERLIN", f.TextBox29.Text)
                      Assert.Equal("1500,00", f.TextBox53.Text)
                      Assert.False(f.TextBox3.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Nowe_zlecenie_dostaje_kolejny_numer_roku_a_Esc_je_porzuca()
        Ewidencja(Sub(f)
                      Ui.Key(f.DataGridView1, Keys.F5)
                      ' ComboBox1 is checked for 8 items again after the second F5, so repeating
                      ' F5 must not make the list grow.
                      Assert.Equal(8, f.ComboBox1.Items.Count)
                      Ui.Key(f.ComboBox3, Keys.Escape)
                      Assert.Equal(3, f.DataGridView1.RowCount)
                      Ui.Key(f.DataGridView1, Keys.F5)
                      Assert.Equal(8, f.ComboBox1.Items.Count)
                      ' The existing orders are numbered 1, 3 and 4, and the new one gets 5.
                      Assert.Equal("5", f.TextBox2.Text)
                      Assert.Equal(Format(Now, "dd.MM.yyyy"), f.TextBox3.Text)
                      f.ComboBox3.Text = "WISNIEWSKI"
                      f.TextBox6.Text = "WE555"
                      f.TextBox7.Text = "WF666"
                      f.ComboBox2.Text = "ALFA"
                      ' Enter on the contractor box fills the contractor's fields; the check below
                      ' expects K1 and the full name from zo.
                      Ui.Key(f.ComboBox2, Keys.Enter)
                      f.TextBox21.Text = "PL"
                      f.TextBox24.Text = "LODZ"
                      f.TextBox26.Text = "NL"
                      f.TextBox29.Text = "VENLO"
                      f.TextBox53.Text = "2100,50"
                      ' PageDown saves the new order, adds it as a fourth grid row and puts focus
                      ' back on the grid.
                      Ui.Key(f.TextBox53, Keys.PageDown)
                      Assert.Equal(4, f.DataGridView1.RowCount)
                      Assert.True(f.DataGridView1.Focused)
                  End Sub)
        ' The freight typed as "2100,50" is stored as 2100.50, and the date is stored in
        ' yyyy-MM-dd form.
        Assert.Equal("ZT|" & Format(Now, "yyyy-MM-dd") & "|WISNIEWSKI|WE555|WF666|K1|ALFA|ALFA SP. Z O.O.|PL LODZ|NL VENLO|2100.50",
                     Sql("select concat_ws('|',rd,data,kierowca,nr_rej1,nr_rej2,odb,nodb,nodb1,concat(nip_kraj_zal1,' ',miejscowosc_zal1),concat(nip_kraj_zal2,' ',miejscowosc_zal2),fracht) from zt where nrd='5'"))
        Assert.Equal(4L, Convert.ToInt64(Sql("select count(*) from zt")))
    End Sub

    <Fact>
    Public Sub Edycja_zapisuje_zmienione_pola()
        Ewidencja(Sub(f)
                      ' F4 makes the selected order, nrd 4, editable; the grid's column 3 then
                      ' shows the country code and city together, as in "D HAMBURG".
                      Ui.Key(f.DataGridView1, Keys.F4)
                      Assert.True(f.TextBox29.Enabled)
                      f.TextBox29.Text = "HAMBURG"
                      f.TextBox53.Text = "1750,00"
                      Ui.Key(f.TextBox29, Keys.PageDown)
                      Assert.Equal("D HAMBURG", f.DataGridView1.Rows(0).Cells(3).Value)
                      Assert.False(f.TextBox29.Enabled)
                  End Sub)
        Assert.Equal("HAMBURG|1750.00|KOWALSKI", Sql("select concat_ws('|',miejscowosc_zal2,fracht,kierowca) from zt where nrd='4'"))
    End Sub

    ''' <summary>The hidden save button saves on a click and not on a key; an emptied freight is saved as 0 and a weight may have a decimal part.</summary>
    <Fact>
    Public Sub Edycja_zapisuje_po_kliknieciu_z_pustym_frachtem_i_waga_z_przecinkiem()
        Ewidencja(Sub(f)
                      Ui.Key(f.DataGridView1, Keys.F4)
                      f.TextBox29.Text = "HAMBURG"
                      f.TextBox53.Text = ""
                      f.TextBox25.Text = "2,5"
                      ' A key on the button must not save, so BERLIN is still stored; OnClick is
                      ' protected and is reached through reflection.
                      Ui.Key(f.Button1, Keys.A)
                      Assert.Equal("BERLIN", Sql("select miejscowosc_zal2 from zt where nrd='4'"))
                      GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Button1, {EventArgs.Empty})
                      Assert.Equal("2,5", f.waga_box.Text)
                      Assert.False(f.TextBox29.Enabled)
                  End Sub)
        ' The emptied freight is stored as 0.00 while the other edits are kept.
        Assert.Equal("HAMBURG|0.00|KOWALSKI", Sql("select concat_ws('|',miejscowosc_zal2,fracht,kierowca) from zt where nrd='4'"))
    End Sub

    ''' <summary>NULL columns of a driver's vehicles and of a contractor fill their fields as empty.</summary>
    <Fact>
    Public Sub Kierowca_i_zleceniodawca_z_pustymi_kolumnami()
        Ewidencja(Sub(f)
                      ' These rows are inserted while form3 is already open, and F5 reads them
                      ' afterwards.
                      Sql("insert into flota (lp,nazwisko,nr_rej1,nr_rej2) values (1,'ZIELINSKI',NULL,NULL)")
                      Sql("insert into zo (odb,nodb,nodb1,uodb,kodb,modb,nip_kraj,regon,spz,tez) values ('K2','BETA',NULL,'LIPOWA 2','00-001','WARSZAWA','PL',NULL,NULL,NULL)")
                      Ui.Key(f.DataGridView1, Keys.F5)
                      f.ComboBox3.Text = "ZIELINSKI"
                      Ui.Key(f.ComboBox3, Keys.Enter)
                      Assert.Equal("", f.TextBox6.Text & f.TextBox7.Text)
                      f.ComboBox2.Text = "BETA"
                      Ui.Key(f.ComboBox2, Keys.Enter)
                      ' TextBox12 and TextBox17 are expected to be empty where zo holds NULLs.
                      Assert.Equal({"K2", "", "LIPOWA 2", "WARSZAWA", ""}, {f.TextBox11.Text, f.TextBox12.Text, f.TextBox13.Text, f.TextBox15.Text, f.TextBox17.Text})
                      Ui.Key(f.ComboBox2, Keys.Escape)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Kasowanie_po_T_usuwa_a_po_N_zostawia()
        Ewidencja(Sub(f)
                      ' The N answer is handed to Ui.Dialog before F8 asks its question, and the
                      ' row count stays 3; with T the selected order 4 is deleted, and order 3
                      ' becomes the selected one.
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.N))
                      Ui.Key(f.DataGridView1, Keys.F8)
                      Assert.Equal(3, f.DataGridView1.RowCount)
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      Ui.Key(f.DataGridView1, Keys.F8)
                      Assert.Equal(2, f.DataGridView1.RowCount)
                      Assert.Equal("3", f.TextBox2.Text)
                  End Sub)
        ' Ui.Okna records each dialog's text, which is checked here once the form has closed.
        Assert.Contains("_oknotn_: Czy chcesz wykasować zlecenie ZT-4", Ui.Okna)
        Assert.Equal("1,3", Sql("select group_concat(nrd order by nrd) from zt"))
    End Sub

    <Fact>
    Public Sub Szukanie_pokazuje_pasujace_a_bez_wyniku_Brak_danych()
        Ewidencja(Sub(f)
                      Ui.Key(f.DataGridView1, Keys.F7)
                      f.ComboBox3.Text = "NOWAK"
                      ' F7 starts a search, and PageDown runs it on whatever criteria were filled
                      ' in; both of NOWAK's orders match, newest first.
                      Ui.Key(f.TextBox3, Keys.PageDown)
                      Assert.Equal({"3", "1"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Numer").Value))
                      Assert.True(f.DataGridView1.Focused)
                      ' The country name contains an apostrophe, and searching for it must still
                      ' find only order 4.
                      Sql("update zt set kraj_zal2=@p0 where nrd='4'", "COTE D'IVOIRE")
                      Ui.Key(f.DataGridView1, Keys.F7)
                      f.TextBox27.Text = "COTE D'IVOIRE"
                      Ui.Key(f.TextBox27, Keys.PageDown)
                      Assert.Equal({"4"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Numer").Value))
                      Ui.Key(f.DataGridView1, Keys.F7)
                      f.TextBox24.Text = "NIGDZIE"
                      ' Ui.Zamknij comes before a search that matches nothing, so its "Brak
                      ' danych" message is closed and recorded as the last window.
                      Ui.Zamknij()
                      Ui.Key(f.TextBox24, Keys.PageDown)
                  End Sub)
        Assert.Equal("_okno_: Brak danych", Ui.Okna.Last)
    End Sub

    ''' <summary>Space as a real key: Mono's grid opens no cell editor on the Data cell, which F8 then reads.</summary>
    <Fact>
    Public Sub Spacja_zamyka_i_otwiera_zlecenie_po_pytaniu_a_F8_je_kasuje()
        Ewidencja(Sub(f)
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      ' KeyMessage sends a real key message; after the T answer, Space marks order
                      ' 4 with X both in grid column 5 and in zt, and a second Space clears it.
                      Ui.KeyMessage(f.DataGridView1, Keys.Space)
                      Assert.False(f.DataGridView1.IsCurrentCellInEditMode)
                      Assert.Equal("X", f.DataGridView1.Rows(0).Cells(5).Value)
                      Assert.Equal("X", Sql("select x from zt where nrd='4'"))
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      Ui.KeyMessage(f.DataGridView1, Keys.Space)
                      Assert.Equal("", Sql("select x from zt where nrd='4'"))
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      Ui.Key(f.DataGridView1, Keys.F8)
                  End Sub)
        Assert.Contains("_oknotn_: Czy chcesz anulować?", Ui.Okna)
        Assert.Equal("1,3", Sql("select group_concat(nrd order by nrd) from zt"))
    End Sub

    <Fact>
    Public Sub Kody_krajow_i_pocztowe_z_plikow_a_nieznany_kod_z_wczesniejszych_zlecen()
        Ewidencja(Sub(f)
                      Ui.Key(f.DataGridView1, Keys.F5)
                      ' "D" is looked up in kody_krajow.txt and "87-100" in kody_pocztowe.txt,
                      ' both copied beside the program by Etiuda.Start.
                      f.CheckBox4.Checked = True
                      f.TextBox46.Text = "D"
                      Ui.Key(f.TextBox46, Keys.Enter)
                      Assert.Equal("NIEMCY", f.TextBox47.Text)
                      f.TextBox48.Text = "87-100"
                      Ui.Key(f.TextBox48, Keys.Enter)
                      Assert.Equal("TORUŃ", f.TextBox49.Text)
                      ' Order 3 gets the code 99-999, and its unloading city is PRAHA, so Enter on
                      ' that code fills PRAHA from the earlier order.
                      Sql("update zt set kod_zal2='99-999' where nrd='3'")
                      f.TextBox46.Text = ""
                      f.TextBox48.Text = "99-999"
                      f.TextBox49.Text = ""
                      Ui.Key(f.TextBox48, Keys.Enter)
                      Assert.Equal("PRAHA", f.TextBox49.Text)
                      f.TextBox26.Text = "XX"
                      f.TextBox27.Text = ""
                      ' An unknown country code such as XX leaves the country name empty.
                      Ui.Key(f.TextBox26, Keys.Enter)
                      Assert.Equal("", f.TextBox27.Text)
                      ' Esc on the driver box drops the unsaved new order before the grid's Esc
                      ' closes the form.
                      Ui.Key(f.ComboBox3, Keys.Escape)
                  End Sub)
    End Sub
End Class
