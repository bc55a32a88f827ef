Imports WindowsApplication1

''' <summary>kierowcy ("Flota"), opened from the main window's Button5: tabs 0 set (flota), 1 driver, 2 tractor (pojazd1), 3 trailer (pojazd2).</summary>
Public Class FlotaTests
    ''' <summary>Starts the program with two sets, their drivers and vehicles (WA555 and WB666 free), opens Flota, runs krok and closes it.</summary>
    Private Shared Sub Flota(ByVal krok As Action(Of kierowcy))
        ' The seed gives two sets whose surnames and plates match rows in kierowcy, pojazd1 and
        ' pojazd2, so selecting a set can fill its driver and vehicle fields. The third tractor
        ' and trailer belong to no set and serve as the free vehicles for new or edited sets.
        Ui.Run(Sub()
                   Etiuda.Start()
                   Sql("insert into flota values (1,'KOWALSKI','WA111','WB222'),(2,'NOWAK','WA333','WB444')")
                   Sql("insert into kierowcy (lp,nazwisko,dowod,paszport,badania,telefon,uprawnienia,uprawnienia_data) values " &
                       "(1,'KOWALSKI','ABC123','PAS1','2027-05-01','600100200','C+E','2030-01-01'),(2,'NOWAK','DEF456','PAS2','2027-06-01','600300400','C','2031-01-01')")
                   Sql("insert into pojazd1 (lp,nr_rej1,vin,waznosc_oc,przeglad,rodzaj_naczepy,euro,status) values " &
                       "(1,'WA111','VIN1','01.01.2027','01.06.2027','CIAGNIK','EURO6','A'),(2,'WA333','VIN3','01.02.2027','01.07.2027','CIAGNIK','EURO5','A'),(3,'WA555','VIN5','','','','','A')")
                   Sql("insert into pojazd2 (lp,nr_rej2,vin2,waznosc_oc2,przeglad2,rodzaj_naczepy2,status) values " &
                       "(1,'WB222','VIN2','01.03.2027','01.08.2027','CHLODNIA','A'),(2,'WB444','VIN4','','','PLANDEKA','A'),(3,'WB666','VIN6','','','','A')")
                   Ui.Dialog(Of kierowcy)(Sub(f)
                                              krok(f)
                                              ' Closing the form here means the database
                                              ' assertions that follow Flota see what the form
                                              ' saved once krok has finished.
                                              f.Close()
                                          End Sub)
                   Ui.Handler(Glowna, "Button5_Click")
               End Sub)
    End Sub

    ''' <summary>
    ''' Reads column nr of every row in display order, turning each value into a string, so one
    ''' array comparison checks both the content and the order of a grid.
    ''' </summary>
    Private Shared Function Kolumna(ByVal grid As DataGridView, ByVal nr As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(nr).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Otwarcie_wymienia_tabele_a_zestaw_pokazuje_kierowce_i_pojazdy()
        Flota(Sub(f)
                  ' The grids follow the tab order, with the set grid DataGridView4 first. The
                  ' tractor and trailer lists include the third vehicles, which no set uses.
                  Assert.Equal({"KOWALSKI", "NOWAK"}, Kolumna(f.DataGridView4, 0))
                  Assert.Equal({"KOWALSKI", "NOWAK"}, Kolumna(f.DataGridView1, 0))
                  Assert.Equal({"WA111", "WA333", "WA555"}, Kolumna(f.DataGridView2, 0))
                  Assert.Equal({"WB222", "WB444", "WB666"}, Kolumna(f.DataGridView3, 0))
                  ' Selecting the second set fills fields that flota lacks. The identity document
                  ' comes from kierowcy by surname, and the VINs and trailer type come from
                  ' pojazd1 and pojazd2 by plate, as the expected string shows.
                  f.DataGridView4.CurrentCell = f.DataGridView4.Rows(1).Cells(0)
                  Assert.Equal("NOWAK|WA333|WB444|DEF456|VIN3|VIN4|PLANDEKA", String.Join("|", f.ComboBox61.Text, f.TextBox62.Text, f.TextBox63.Text, f.TextBox64.Text, f.TextBox71.Text, f.TextBox72.Text, f.TextBox78.Text))
                  Assert.False(f.TextBox62.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Dopisanie_na_kazdej_zakladce_nie_zmienia_istniejacych_a_zajety_numer_odrzuca()
        Flota(Sub(f)
                  ' F5 starts an add on the current tab. Enter moves from field to field, and
                  ' Enter on the trailer field ends the add without PageDown, since the grid
                  ' already lists the new set afterwards.
                  Ui.Key(f.DataGridView4, Keys.F5)
                  f.ComboBox61.Text = "WISNIEWSKI"
                  Ui.Key(f.ComboBox61, Keys.Enter)
                  ' The free tractor and trailer are used, so the new set takes vehicles no other
                  ' set holds.
                  f.TextBox62.Text = "WA555"
                  Ui.Key(f.TextBox62, Keys.Enter)
                  f.TextBox63.Text = "WB666"
                  Ui.Key(f.TextBox63, Keys.Enter)
                  Assert.Equal({"KOWALSKI", "NOWAK", "WISNIEWSKI"}, Kolumna(f.DataGridView4, 0))

                  f.TabControl1.SelectedIndex = 1
                  Ui.Key(f.DataGridView1, Keys.F5)
                  f.TextBox1.Text = "WISNIEWSKI"
                  f.TextBox4.Text = "GHI789"
                  ' Dates are typed as day.month.year. The final query expects them back in
                  ' badania and uprawnienia_data as year-month-day.
                  f.TextBox5A.Text = "15.03.2027"
                  f.TextBox8A.Text = "20.04.2031"
                  ' PageDown saves the driver from any field, here the surname field.
                  Ui.Key(f.TextBox1, Keys.PageDown)

                  f.TabControl1.SelectedIndex = 2
                  Ui.Key(f.DataGridView2, Keys.F5)
                  f.TextBox31.Text = "WA777"
                  Ui.Key(f.TextBox31, Keys.Enter)
                  f.TextBox32.Text = "VIN7"
                  Ui.Key(f.TextBox32, Keys.PageDown)
                  Ui.Key(f.DataGridView2, Keys.F5)
                  f.TextBox31.Text = "WA111"
                  Ui.Zamknij()
                  ' A second add with a plate pojazd1 already holds is refused on Enter, before
                  ' any VIN is typed.
                  Ui.Key(f.TextBox31, Keys.Enter)
                  Assert.Equal("_okno_: Jest już taki numer!", Ui.Okna.Last)
                  Ui.Key(f.TextBox31, Keys.Escape)
                  ' Four rows is the three seeded tractors plus the one just saved, so the refused
                  ' add left no row after Escape.
                  Assert.Equal(4, f.DataGridView2.RowCount)

                  f.TabControl1.SelectedIndex = 3
                  Ui.Key(f.DataGridView3, Keys.F5)
                  f.TextBox41.Text = "WB888"
                  Ui.Key(f.TextBox41, Keys.Enter)
                  f.TextBox42.Text = "VIN8"
                  Ui.Key(f.TextBox42, Keys.PageDown)
              End Sub)
        ' The first two sets come back unchanged and the new one takes lp 3, so the add neither
        ' reused an lp nor overwrote a row.
        Assert.Equal("1 KOWALSKI WA111 WB222,2 NOWAK WA333 WB444,3 WISNIEWSKI WA555 WB666", Sql("select group_concat(concat_ws(' ',lp,nazwisko,nr_rej1,nr_rej2) order by lp) from flota"))
        ' concat_ws skips NULL, so only the lp 3 driver shows a licence date. The others show just
        ' document and medical date, proving the add left them as seeded.
        Assert.Equal("KOWALSKI ABC123 2027-05-01,NOWAK DEF456 2027-06-01,WISNIEWSKI GHI789 2027-03-15 2031-04-20", Sql("select group_concat(concat_ws(' ',nazwisko,dowod,badania,if(lp=3,uprawnienia_data,null)) order by lp) from kierowcy"))
        ' Only the new tractor shows lp and status: it takes lp 4, after the three seeded rows,
        ' with status A like them. The other rows show only their unchanged VINs.
        Assert.Equal("VIN1,VIN3,VIN5,4 VIN7 A", Sql("select group_concat(if(nr_rej1='WA777',concat_ws(' ',lp,vin,status),vin) order by lp) from pojazd1"))
        ' The same check for trailers: the new one is lp 4 with status A.
        Assert.Equal("VIN2,VIN4,VIN6,4 VIN8 A", Sql("select group_concat(if(nr_rej2='WB888',concat_ws(' ',lp,vin2,status),vin2) order by lp) from pojazd2"))
    End Sub

    <Fact>
    Public Sub Kierowca_zapisany_bez_dat_pokazuje_sie_w_zestawie()
        Flota(Sub(f)
                  f.TabControl1.SelectedIndex = 1
                  f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                  ' F4 edits the second driver, and both of its dates are then cleared before
                  ' saving.
                  Ui.Key(f.DataGridView1, Keys.F4)
                  f.TextBox5A.Text = ""
                  f.TextBox8A.Text = ""
                  Ui.Key(f.TextBox5A, Keys.PageDown)
                  f.TabControl1.SelectedIndex = 0
                  f.DataGridView4.CurrentCell = f.DataGridView4.Rows(1).Cells(0)
                  ' The set panel shows the cleared dates in TextBox66 and TextBox69 as empty
                  ' fields, although the final query finds the zero date stored.
                  Assert.Equal("NOWAK|DEF456||", String.Join("|", f.ComboBox61.Text, f.TextBox64.Text, f.TextBox66.Text, f.TextBox69.Text))
                  ' This adds a second driver with the first set's surname, lp 3 and empty dates.
                  ' The first set then shows this row's document, so the lookup by surname takes
                  ' the lp 3 row over lp 1.
                  Sql("insert into kierowcy (lp,nazwisko,dowod,badania,uprawnienia_data) values (3,'KOWALSKI','XYZ999','','')")
                  f.DataGridView4.CurrentCell = f.DataGridView4.Rows(0).Cells(0)
                  Assert.Equal("KOWALSKI|XYZ999||", String.Join("|", f.ComboBox61.Text, f.TextBox64.Text, f.TextBox66.Text, f.TextBox69.Text))
              End Sub)
        ' Empty dates are saved as the zero date, which the set panel shows as empty.
        Assert.Equal("0000-00-00 0000-00-00", Sql("select concat_ws(' ',badania,uprawnienia_data) from kierowcy where nazwisko='NOWAK'"))
    End Sub

    <Fact>
    Public Sub Wyjscie_z_dopisywania_kliknieciem_w_inny_wiersz_lub_Esc_usuwa_pusty_wiersz()
        Flota(Sub(f)
                  For Each zakladka In {0, 1, 2, 3}
                      f.TabControl1.SelectedIndex = zakladka
                      ' The arrays map a tab index to its grid and to the field holding the row's
                      ' key: tab 0 uses DataGridView4 and ComboBox61, and tabs 1 to 3 use grids 1
                      ' to 3 with their own first fields.
                      Dim grid = {f.DataGridView4, f.DataGridView1, f.DataGridView2, f.DataGridView3}(zakladka)
                      Dim pole As Control = {f.ComboBox61, f.TextBox1, f.TextBox31, f.TextBox41}(zakladka)
                      Dim wiersze = Kolumna(grid, 0)
                      Ui.Key(grid, Keys.F5)
                      ' Clicking another row in the middle of an add leaves add mode. The empty
                      ' added row is gone, the grid matches the snapshot, and the field shows the
                      ' clicked row's key.
                      grid.CurrentCell = grid.Rows(1).Cells(0)
                      Assert.Equal(wiersze, Kolumna(grid, 0))
                      Assert.Equal(wiersze(1), pole.Text)
                      ' Each new add still takes the new last row.
                      For Each raz In {1, 2}
                          Ui.Key(grid, Keys.F5)
                          Assert.Equal(grid.RowCount - 1, grid.CurrentRow.Index)
                          ' Escape in the field cancels the add and removes its row, so after two
                          ' rounds the grid still matches the snapshot.
                          Ui.Key(pole, Keys.Escape)
                      Next
                      Assert.Equal(wiersze, Kolumna(grid, 0))
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub Edycja_na_kazdej_zakladce_zapisuje_zmiany()
        Flota(Sub(f)
                  ' With no row chosen, F4 edits the first row of each tab. Each edit changes one
                  ' field and saves with PageDown.
                  Ui.Key(f.DataGridView4, Keys.F4)
                  ' The free trailer is used, so the edited first set clashes with no other set.
                  f.TextBox63.Text = "WB666"
                  Ui.Key(f.TextBox63, Keys.PageDown)
                  Assert.True(f.DataGridView4.Focused)
                  f.TabControl1.SelectedIndex = 1
                  Ui.Key(f.DataGridView1, Keys.F4)
                  f.TextBox6.Text = "700800900"
                  Ui.Key(f.TextBox6, Keys.PageDown)
                  Assert.True(f.DataGridView1.Focused)
                  f.TabControl1.SelectedIndex = 2
                  Ui.Key(f.DataGridView2, Keys.F4)
                  f.TextBox32.Text = "VIN1X"
                  Ui.Key(f.TextBox32, Keys.PageDown)
                  f.TabControl1.SelectedIndex = 3
                  Ui.Key(f.DataGridView3, Keys.F4)
                  f.TextBox42.Text = "VIN2X"
                  Ui.Key(f.TextBox42, Keys.PageDown)
              End Sub)
        Assert.Equal("KOWALSKI WA111 WB666", Sql("select concat_ws(' ',nazwisko,nr_rej1,nr_rej2) from flota where lp=1"))
        Assert.Equal("700800900", Sql("select telefon from kierowcy where lp=1"))
        Assert.Equal("VIN1X", Sql("select vin from pojazd1 where nr_rej1='WA111'"))
        Assert.Equal("VIN2X", Sql("select vin2 from pojazd2 where nr_rej2='WB222'"))
    End Sub

    <Fact>
    Public Sub Kasowanie_na_kazdej_zakladce_takze_pojazdu_dopisanego_przed_chwila()
        Flota(Sub(f)
                  ' Tab 2 is left out of the loop: its deletion is tried below on a tractor added
                  ' first. Each other tab deletes its first row after the confirmation window gets
                  ' T.
                  For Each zakladka In {0, 1, 3}
                      f.TabControl1.SelectedIndex = zakladka
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      Ui.Key({f.DataGridView4, f.DataGridView1, f.DataGridView2, f.DataGridView3}(zakladka), Keys.F8)
                  Next
                  f.TabControl1.SelectedIndex = 2
                  Ui.Key(f.DataGridView2, Keys.F5)
                  f.TextBox31.Text = "WA777"
                  ' The tractor is saved with only its plate and stays the current row, so F8
                  ' deletes it at once, and the grid is back to the seeded three.
                  Ui.Key(f.TextBox31, Keys.PageDown)
                  Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                  Ui.Key(f.DataGridView2, Keys.F8)
                  Assert.Equal({"WA111", "WA333", "WA555"}, Kolumna(f.DataGridView2, 0))
              End Sub)
        ' pojazd1 still holds the first set's tractor, so deleting the set left its vehicles. Only
        ' rows deleted on their own tabs are gone.
        Assert.Equal("NOWAK|NOWAK|WB444,WB666|WA111,WA333,WA555", String.Join("|", Sql("select group_concat(nazwisko) from flota"), Sql("select group_concat(nazwisko) from kierowcy"),
                                                                        Sql("select group_concat(nr_rej2 order by nr_rej2) from pojazd2"), Sql("select group_concat(nr_rej1 order by nr_rej1) from pojazd1")))
    End Sub

    <Fact>
    Public Sub Nowy_numer_rejestracyjny_ciagnika_i_naczepy()
        Flota(Sub(f)
                  For Each zakladka In {2, 3}
                      f.TabControl1.SelectedIndex = zakladka
                      Dim nowy = If(zakladka = 2, "WA999", "WB999")
                      ' The rename first shows a text window for the new plate and then the yes/no
                      ' window, and the dialogs are set up in that order before Alt+F4.
                      Ui.Dialog(Of _oknotbox_)(Sub(o)
                                                   o.TextBox1.Text = nowy
                                                   Ui.Key(o.TextBox1, Keys.Enter)
                                                   o.Close()
                                               End Sub)
                      Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                      ' Index zakladka - 2 maps tab 2 to DataGridView2 and tab 3 to DataGridView3.
                      ' The current row is the first one, which belongs to the first set.
                      Ui.Key({f.DataGridView2, f.DataGridView3}(zakladka - 2), Keys.Alt Or Keys.F4)
                  Next
                  ' Renaming also rewrites the first set's plates, shown in set grid columns 1 and
                  ' 2.
                  Assert.Equal("WA999|WB999", f.DataGridView4.Rows(0).Cells(1).Value & "|" & f.DataGridView4.Rows(0).Cells(2).Value)
              End Sub)
        Assert.Contains("_oknotn_: Zmienić WA111 na WA999 ?", Ui.Okna)
        ' The old plate's row stays with status N, and the new plate gets its own row with status
        ' A carrying the old VIN. The rename keeps the old row instead of changing the plate in
        ' place.
        Assert.Equal("WA111 N,WA999 A VIN1", Sql("select group_concat(concat_ws(' ',nr_rej1,status,if(status='A',vin,null)) order by lp) from pojazd1 where nr_rej1 in ('WA111','WA999')"))
        Assert.Equal("WB222 N,WB999 A VIN2", Sql("select group_concat(concat_ws(' ',nr_rej2,status,if(status='A',vin2,null)) order by lp) from pojazd2 where nr_rej2 in ('WB222','WB999')"))
        Assert.Equal("KOWALSKI WA999 WB999", Sql("select concat_ws(' ',nazwisko,nr_rej1,nr_rej2) from flota where lp=1"))
    End Sub

    <Fact>
    Public Sub Listy_na_kazdej_zakladce_i_wydruk_listy()
        Dim listy As New List(Of String)
        Dim pdf = RaportyTests.Wydruk(Sub()
                                          Flota(Sub(f)
                                                    For Each zakladka In {0, 1, 2, 3}
                                                        f.TabControl1.SelectedIndex = zakladka
                                                        ' F9 on each tab's grid shows that tab's list in
                                                        ' RichTextBox1, and Escape closes it before the next
                                                        ' tab.
                                                        Ui.Key({f.DataGridView4, f.DataGridView1, f.DataGridView2, f.DataGridView3}(zakladka), Keys.F9)
                                                        listy.Add(f.RichTextBox1.Text)
                                                        If zakladka = 3 Then
                                                            Ui.Zamknij()
                                                            ' Only the trailer list is printed, so the PDF text
                                                            ' checked below comes from it.
                                                            Ui.Key(f.RichTextBox1, Keys.F5)
                                                        End If
                                                        Ui.Key(f.RichTextBox1, Keys.Escape)
                                                    Next
                                                End Sub)
                                      End Sub)
        Assert.Contains("KOWALSKI", listy(0))
        Assert.Contains("WB444", listy(0))
        Assert.Contains("DEF456", listy(1))
        Assert.Contains("WA555", listy(2))
        Assert.Contains("PLANDEKA", listy(3))
        Assert.Contains("WB666", pdf)
    End Sub

    <Fact>
    Public Sub Historia_kierowcy_ciagnika_i_naczepy_w_zakresie_dat()
        Dim listy As New List(Of String)
        Flota(Sub(f)
                  ' Both orders are for the first set's driver, tractor and trailer. Only the
                  ' first falls inside the range typed below, so BERLIN must appear in each
                  ' history and PRAHA must not.
                  Sql("insert into zt (nrd,data,kierowca,nr_rej1,nr_rej2,miejscowosc_zal1,miejscowosc_zal2) values " &
                      "('1','2026-02-10','KOWALSKI','WA111','WB222','KRAKOW','BERLIN'),('2','2025-12-01','KOWALSKI','WA111','WB222','GDANSK','PRAHA')")
                  For Each zakladka In {1, 2, 3}
                      f.TabControl1.SelectedIndex = zakladka
                      ' F12 opens the range fields TextBox51 and TextBox52 for the first row, and
                      ' Enter on the end field fills RichTextBox1 with that row's history.
                      Ui.Key({f.DataGridView1, f.DataGridView2, f.DataGridView3}(zakladka - 1), Keys.F12)
                      f.TextBox51.Text = "01.01.2026"
                      f.TextBox52.Text = "31.03.2026"
                      Ui.Key(f.TextBox52, Keys.Enter)
                      listy.Add(f.RichTextBox1.Text)
                      Ui.Key(f.RichTextBox1, Keys.Escape)
                  Next
              End Sub)
        For Each lista In listy
            Assert.Contains("BERLIN", lista)
            Assert.DoesNotContain("PRAHA", lista)
        Next
    End Sub

    <Fact>
    Public Sub Historia_na_ekranie_drukuje_sie_przyciskiem_F5_Druk()
        Dim pdf = RaportyTests.Wydruk(Sub()
                                          Flota(Sub(f)
                                                    Sql("insert into zt (nrd,data,kierowca,nr_rej1,nr_rej2,miejscowosc_zal1,miejscowosc_zal2) values ('1','2026-02-10','KOWALSKI','WA111','WB222','KRAKOW','BERLIN')")
                                                    f.TabControl1.SelectedIndex = 1
                                                    Ui.Key(f.DataGridView1, Keys.F12)
                                                    f.TextBox51.Text = "01.01.2026"
                                                    f.TextBox52.Text = "31.03.2026"
                                                    Ui.Key(f.TextBox52, Keys.Enter)
                                                    Ui.Zamknij()
                                                    ' Printing here goes through the toolbar button
                                                    ' handler rather than a key. Afterwards Panel5 is
                                                    ' expected to be hidden.
                                                    Ui.Handler(f, "ToolStripButton6_Click")
                                                    Assert.Equal("_okno_: Przygotuj drukarke", Ui.Okna.Last)
                                                    Assert.False(f.Panel5.Visible)
                                                    Ui.Key(f.RichTextBox1, Keys.Escape)
                                                End Sub)
                                      End Sub)
        Assert.Contains("BERLIN", pdf)
    End Sub

    <Fact>
    Public Sub Historia_przy_pustej_liscie_kierowcow_i_pojazdow()
        Flota(Sub(f)
                  For Each zakladka In {1, 2, 3}
                      f.TabControl1.SelectedIndex = zakladka
                      Dim grid = {f.DataGridView1, f.DataGridView2, f.DataGridView3}(zakladka - 1)
                      ' The For bound is evaluated once, so this deletes as many rows as the grid
                      ' had at the start even as RowCount shrinks.
                      For i = 1 To grid.RowCount
                          Ui.Dialog(Of _oknotn_)(Sub(o) Ui.Key(o, Keys.T))
                          Ui.Key(grid, Keys.F8)
                      Next
                      ' With the grid empty and no dates typed, F12 and Enter are expected to show
                      ' no history at all.
                      Ui.Key(grid, Keys.F12)
                      Ui.Key(f.TextBox52, Keys.Enter)
                      Assert.False(f.RichTextBox1.Visible)
                  Next
              End Sub)
    End Sub
End Class
