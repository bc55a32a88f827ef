Imports WindowsApplication1

Public Class MenuTests
    <Fact>
    Public Sub Zmiana_operatora_loguje_drugiego_operatora()
        Ui.Run(Sub()
                   Etiuda.Start()
                   ' Operator 2 was deleted, so the third in the list is id 4.
                   Sql("insert into prawa values (3,'KOWALSKA',md5(''),'','','','','',''),(4,'NOWAK',md5('TAJNE'),'','','','','','')")
                   Ui.Dialog(Of loginn)(Sub(f)
                                            f.ComboBox1.SelectedIndex = 2
                                            ' Enter on the operator list only moves on to the
                                            ' password; the logged-in flag stays False until the
                                            ' password is accepted.
                                            Ui.Key(f.ComboBox1, Keys.Enter)
                                            Assert.False(Glowna.zalogowany)
                                            ' The password is typed in lower case while the stored
                                            ' hash is of the upper-case word, and the test expects
                                            ' it to be accepted.
                                            f.MaskedTextBox1.Text = "tajne"
                                            Ui.Key(f.MaskedTextBox1, Keys.Enter)
                                        End Sub)
                   Ui.Handler(Glowna, "ZmianaOperatoraToolStripMenuItem_Click")
                   Assert.Equal("NOWAK", Glowna.ToolStripLabel2.Text)
                   ' userid holds the operator's id from prawa as a string.
                   Assert.Equal("4", Glowna.userid)
               End Sub)
    End Sub

    <Fact>
    Public Sub Dane_firmy_zapisane_wracaja_a_Esc_nie_zapisuje()
        Ui.Run(Sub()
                   Etiuda.Start()
                   Ui.Dialog(Of edycja_firmy)(Sub(f)
                                                  f.TextBox1.Text = "TRANS-POL"
                                                  f.TextBox7.Text = "00-001"
                                                  f.TextBox23.Text = "PL61 1090"
                                                  ' PageDown saves from any field, here one that was
                                                  ' not edited.
                                                  Ui.Key(f.TextBox5, Keys.PageDown)
                                              End Sub)
                   Ui.Handler(Glowna, "danefirmyToolStripMenuItem_Click")
                   Ui.Dialog(Of edycja_firmy)(Sub(f)
                                                  ' The second opening shows the saved values, so they
                                                  ' were read back from firma.
                                                  Assert.Equal("TRANS-POL", f.TextBox1.Text)
                                                  Assert.Equal("PL61 1090", f.TextBox23.Text)
                                                  f.TextBox1.Text = "INNA"
                                                  ' Escape leaves without saving, so the changed name
                                                  ' must not reach the database.
                                                  Ui.Key(f.TextBox1, Keys.Escape)
                                              End Sub)
                   Ui.Handler(Glowna, "danefirmyToolStripMenuItem_Click")
               End Sub)
        ' A count of 1 shows that saving updates the single firma row rather than adding one.
        ' nodb, kodb and nrbo4 receive TextBox1, TextBox7 and TextBox23.
        Assert.Equal("TRANS-POL|00-001|PL61 1090|1", Sql("select concat(nodb,'|',kodb,'|',nrbo4,'|',count(*)) from firma"))
    End Sub

    <Fact>
    Public Sub Kopia_bazy_zrzuca_kazda_tabele_do_BACKUP()
        Dim dump = IO.Path.Combine(Katalog, "mysqldump.exe")
        ' Removing the executable first makes the menu entry fail on its first run. IO.File.Delete
        ' does not throw when the file is absent.
        IO.File.Delete(dump)
        Ui.Run(Sub()
                   Etiuda.Start()
                   Sql("insert into zt (nrd,nodb) values ('5','KOPIA TESTOWA')")
                   ' The older routine, twice: the server writes its outfiles into BACKUP, and the
                   ' second run finds the first run's files already removed.
                   For i = 1 To 2
                       Ui.Zamknij()
                       Glowna.kopia_zbiorow()
                       Assert.Equal("_okno_: Gotowe", Ui.Okna.Last)
                       Assert.Contains("KOPIA TESTOWA", IO.File.ReadAllText(IO.Path.Combine(Katalog, "BACKUP", "zt.txt")))
                   Next
                   Ui.Zamknij()
                   Ui.Handler(Glowna, "KopiaBazyToolStripMenuItem_Click")
                   ' Without mysqldump.exe in Katalog, the menu entry reports that it cannot start
                   ' the program, and nothing is dumped.
                   Assert.StartsWith("_okno_: Nie można uruchomić mysqldump.exe", Ui.Okna.Last)
                   ' A symbolic link under the expected name to the system mysqldump lets the next
                   ' run succeed; creating it needs a host with ln.
                   Process.Start("ln", "-s /usr/bin/mysqldump """ & dump & """").WaitForExit()
                   Ui.Zamknij()
                   Ui.Handler(Glowna, "KopiaBazyToolStripMenuItem_Click")
                   Assert.Equal("_okno_: Gotowe", Ui.Okna.Last)
               End Sub)
        Dim pliki = IO.Directory.GetFiles(IO.Path.Combine(Katalog, "BACKUP")).Select(Function(x) IO.Path.GetFileName(x)).OrderBy(Function(x) x)
        ' Exact equality means one .sql file per table, nine in all, and none of the older
        ' routine's .txt outfiles remain in BACKUP after the dump.
        Assert.Equal({"firma.sql", "flota.sql", "kierowcy.sql", "pojazd1.sql", "pojazd2.sql", "prawa.sql", "zl.sql", "zo.sql", "zt.sql"}, pliki)
        Assert.Contains("KOPIA TESTOWA", IO.File.ReadAllText(IO.Path.Combine(Katalog, "BACKUP", "zt.sql")))
    End Sub

    <Fact>
    Public Sub Parametry_operatora_z_paska_stanu_zapisane_wracaja()
        Ui.Run(Sub()
                   Etiuda.Start()
                   Ui.Dialog(Of login_param)(Sub(f)
                                                 ' The window title is the operator id and name
                                                 ' separated by two spaces.
                                                 Assert.Equal("1  ADMINISTRATOR", f.Text)
                                                 f.TextBox1.Text = "biuro@trans.example"
                                                 f.TextBox2.Text = "555100200"
                                                 f.TextBox3.Text = "555100201"
                                                 ' PageDown saves all three fields from the first
                                                 ' one. The second opening shows the fax back and
                                                 ' leaves with Escape.
                                                 Ui.Key(f.TextBox1, Keys.PageDown)
                                             End Sub)
                   Ui.Handler(Glowna, "ToolStripLabel2_Click")
                   Ui.Dialog(Of login_param)(Sub(f)
                                                 Assert.Equal("555100201", f.TextBox3.Text)
                                                 Ui.Key(f.TextBox1, Keys.Escape)
                                             End Sub)
                   Ui.Handler(Glowna, "ToolStripLabel2_Click")
               End Sub)
        ' Only operator 1's row is checked, the one the title named.
        Assert.Equal("biuro@trans.example|555100200|555100201", Sql("select concat(email,'|',telefon,'|',fax) from prawa where id=1"))
    End Sub
    ''' <summary>Under Mono a screen shown again gets its grids' handles made anew while they still hold the rows.</summary>
    <Fact>
    Public Sub Ewidencja_zlecenia_i_flota_otwarte_ponownie_pokazuja_wiersze()
        Ui.Run(Sub()
                   Etiuda.Start()
                   Sql("insert into zt (rd,nrd,data,data2,kierowca,fracht,x) values ('ZT','1','2026-01-05','2026-01-05','NOWAK',700,''),('ZT','2','2026-01-10','2026-01-10','KOWALSKI',900,'')")
                   Sql("insert into zl (rd,nrd,data,kierowca,nodb,modb,data_zal,data_roz,fracht,x) values ('ZL','1','2026-01-05','NOWAK','ALFA','OPOLE','2026-01-05','2026-01-05',700,''),('ZL','2','2026-01-10','KOWALSKI','BETA','LODZ','2026-01-10','2026-01-10',900,'')")
                   Sql("insert into flota values (1,'KOWALSKI','WA111','WB222'),(2,'NOWAK','WA333','WB444')")
                   ' Each pass opens form3, Form1_stara and kierowcy again. In each, F5 and then
                   ' Escape cancel an add, and a row count of 2 shows the grid still holds exactly
                   ' the two seeded rows, on the first opening and on every later one.
                   For i = 1 To 3
                       Ui.Dialog(Of form3)(Sub(f)
                                               Assert.Equal("KOWALSKI", f.ComboBox3.Text)
                                               Ui.Key(f.DataGridView1, Keys.F5)
                                               Ui.Key(f.ComboBox3, Keys.Escape)
                                               Assert.Equal(2, f.DataGridView1.RowCount)
                                               Ui.Key(f.DataGridView1, Keys.Escape)
                                           End Sub)
                       Ui.Handler(Glowna, "Button2_Click")
                       Ui.Dialog(Of Form1_stara)(Sub(f)
                                                     Assert.Equal("NOWAK", f.TextBox5.Text)
                                                     Ui.Key(f.DataGridView1, Keys.F5)
                                                     Ui.Key(f.TextBox5, Keys.Escape)
                                                     Assert.Equal(2, f.DataGridView1.RowCount)
                                                     Ui.Key(f.DataGridView1, Keys.Escape)
                                                 End Sub)
                       Ui.Handler(Glowna, "Button4_Click")
                       Ui.Dialog(Of kierowcy)(Sub(f)
                                                  Assert.Equal("WA111", f.TextBox62.Text)
                                                  Ui.Key(f.DataGridView4, Keys.F5)
                                                  Ui.Key(f.ComboBox61, Keys.Escape)
                                                  Assert.Equal(2, f.DataGridView4.RowCount)
                                                  Ui.Key(f.DataGridView4, Keys.Escape)
                                              End Sub)
                       Ui.Handler(Glowna, "Button5_Click")
                   Next
               End Sub)
    End Sub
End Class
