Imports WindowsApplication1

Public Class StartTests
    <Fact>
    Public Sub Start_na_pustej_bazie_tworzy_tabele_a_drugi_start_zachowuje_dane()
        ' The login step runs on the Ui thread during Run, so it copies the combo box items into
        ' this list before pressing Enter; the list is checked only after Run has returned.
        Dim operatorzy As New List(Of String)
        Ui.Run(Sub()
                   Etiuda.Start(logowanie:=Sub(f)
                                               operatorzy.AddRange(f.ComboBox1.Items.Cast(Of Object).Select(Function(x) x.ToString()))
                                               Ui.Key(f.ComboBox1, Keys.Enter)
                                           End Sub)
                   ' Ui.Okna is cleared at the start of each Run, so index 0 is the first modal
                   ' window this start showed.
                   Assert.Equal("_okno_: Koniec wersji testowej", Ui.Okna(0))
                   Assert.False(Glowna.Button2.Enabled)
                   Assert.False(Glowna.MenuStrip1.Enabled)
                   Assert.Equal("ADMINISTRATOR", Glowna.ToolStripLabel2.Text)
               End Sub)
        Assert.Equal({"1 ADMINISTRATOR"}, operatorzy)
        ' Each listed table must exist exactly once in the Baza schema after the first start;
        ' count(*) comes back as an object, hence Convert.ToInt64 before comparing with 1L.
        For Each t In {"firma", "prawa", "zl", "zt", "zo", "flota", "pojazd1", "pojazd2", "kierowcy"}
            Assert.Equal(1L, Convert.ToInt64(Sql("select count(*) from information_schema.tables where table_schema=@p0 and table_name=@p1", Baza, t)))
        Next
        ' These rows are written between the two starts, and the assertions after the second start
        ' (nowa:=False) check that they are still there.
        Sql("insert into zo (odb,nodb) values ('K1','FIRMA A')")
        Sql("update firma set nodb='TRANS'")
        Ui.Run(Sub() Etiuda.Start(nowa:=False))
        Assert.Equal(1L, Convert.ToInt64(Sql("select count(*) from zo")))
        ' A single row in prawa also shows that the second start added no second operator.
        Assert.Equal(1L, Convert.ToInt64(Sql("select count(*) from prawa")))
        Assert.Equal("TRANS", Sql("select group_concat(nodb) from firma"))
    End Sub

    <Fact>
    Public Sub Haslo_bledne_odrzucone_poprawne_loguje()
        Ui.Run(Sub() Etiuda.Start())
        ' The hash is stored from upper-case text, while the accepted password typed below is
        ' lower case, so the test expects the login to match them regardless of case.
        Sql("update prawa set haslo=md5('TAJNE') where id=1")
        Ui.Run(Sub()
                   Etiuda.Start(nowa:=False, logowanie:=Sub(f)
                                                            Ui.Key(f.ComboBox1, Keys.Enter)
                                                            Ui.Zamknij()
                                                            f.MaskedTextBox1.Text = "zle"
                                                            Ui.Key(f.MaskedTextBox1, Keys.Enter)
                                                            Assert.False(Glowna.zalogowany)
                                                            f.MaskedTextBox1.Text = "tajne"
                                                            Ui.Key(f.MaskedTextBox1, Keys.Enter)
                                                        End Sub)
                   Assert.Contains("_okno_: Błąd hasła!", Ui.Okna)
                   Assert.True(Glowna.zalogowany)
                   Assert.Equal("ADMINISTRATOR", Glowna.ToolStripLabel2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anuluj_w_logowaniu_konczy_program()
        Ui.Run(Sub() Etiuda.Start())
        ' This start runs in a separate process, so the exit can be checked: after the message is
        ' confirmed and Escape reaches the login window, WaitForExit must return True within 20
        ' seconds.
        Using p = Proces("")
            Klawisz("Komunikat", "Return")
            Klawisz("Logowanie", "Escape")
            Assert.True(p.WaitForExit(20000))
        End Using
    End Sub

    <Fact>
    Public Sub Kontakt_otwiera_o_firmie_a_bez_polaczenia_podaje_adres()
        Ui.Run(Sub()
                   Etiuda.Start()
                   ' The step is queued before the click, so the o_firmie window that Button1
                   ' opens is matched to it and closed, and its Name and Label1 text are recorded.
                   Ui.Dialog(Of o_firmie)(Sub(f) f.Close())
                   Glowna.Button1.PerformClick()
                   Assert.Equal("o_firmie: ETIUDA", Ui.Okna.Last)
               End Sub)
        Ui.Run(Sub()
                   Konfiguracja(port_bazy:="1")
                   ' Clearing the default instance makes the next use of Glowna build a new form
                   ' under the port set above; the first two Zamknij steps close the first two
                   ' modal windows that appear while it is built and shown, and the third closes
                   ' the message from Button1.
                   Forms.glowna = Nothing
                   Ui.Zamknij()
                   Ui.Zamknij()
                   Glowna.Show()
                   Ui.Zamknij()
                   Glowna.Button1.PerformClick()
                   Assert.Equal("_okno_: firma@firma.example", Ui.Okna.Last)
                   ' With transped.txt the keep-alive timer queries only an open connection.
                   IO.File.WriteAllText("transped.txt", "")
                   ' Finally removes transped.txt even if the handler throws, so later tests do
                   ' not start with the file present.
                   Try
                       Ui.Handler(Glowna, "Timer2_Tick")
                   Finally
                       IO.File.Delete("transped.txt")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Ustawienia_polaczenia_zapisane_w_config_ini_dzialaja_przy_nastepnym_starcie()
        Sql("drop database if exists firma_test2; create database firma_test2")
        Ui.Run(Sub()
                   Etiuda.Start()
                   ' The connect dialog comes up filled with the current settings; PageDown in
                   ' TextBox5 is the key that confirms the new database name.
                   Ui.Dialog(Of connect)(Sub(f)
                                             Assert.Equal(Port, f.TextBox4.Text)
                                             Assert.Equal("DB_PASSWORD", f.TextBox2.Text)
                                             f.TextBox5.Text = "firma_test2"
                                             Ui.Key(f.TextBox5, Keys.PageDown)
                                         End Sub)
                   ' The connect step is queued before this handler runs, so the window the
                   ' handler opens must be connect.
                   Ui.Handler(Glowna, "PictureBox1_Click")
               End Sub)
        Dim ini = IO.File.ReadAllText(IO.Path.Combine(Katalog, "config.ini"))
        Assert.Contains("baza=firma_test2", ini)
        ' The password is checked against a fixed stored string, not against the text shown in the
        ' dialog.
        Assert.Contains("haslo=74701C68196562137E1374", ini)
        Ui.Run(Sub()
                   ' With konfig:=False, the database name on the connection must come from the
                   ' saved config.ini.
                   Etiuda.Start(nowa:=False, konfig:=False)
                   Assert.Equal("firma_test2", Glowna.conn.Database)
               End Sub)
        Assert.Equal(1L, Convert.ToInt64(Sql("select count(*) from information_schema.tables where table_schema='firma_test2' and table_name='zt'")))
        Sql("drop database firma_test2")
    End Sub

    <Fact>
    Public Sub Start_z_awaria_uzupelnia_odb_w_zt()
        Ui.Run(Sub() Etiuda.Start())
        Sql("insert into zo (odb,nodb) values ('K7','FIRMA A')")
        ' Row 1 and row 2 have an empty odb: FIRMA A has a matching row in zo (K7) and FIRMA B has
        ' none, while row 3 already holds K9.
        Sql("insert into zt (nrd,nodb,odb) values ('1','FIRMA A',''),('2','FIRMA B',''),('3','FIRMA A','K9')")
        Using p = Proces("awaria")
            Klawisz("Komunikat", "Return")
            Klawisz("Komunikat", "Return")
            ' The question is answered with "t", and the other windows are confirmed or escaped in
            ' the order the process shows them.
            Klawisz("Pytanie", "t")
            Klawisz("Komunikat", "Return")
            Klawisz("Logowanie", "Escape")
            Assert.True(p.WaitForExit(20000))
        End Using
        ' Trace: row 1 takes K7 from zo through nodb, row 2 stays empty because there is no match,
        ' and row 3 keeps K9 because only empty odb values are filled.
        Assert.Equal("1:K7,2:,3:K9", Sql("select group_concat(concat(nrd,':',odb) order by nrd) from zt"))
    End Sub

    <Fact>
    Public Sub Ini_czyta_domyslne_i_zapisuje_bez_utraty_innych_wierszy()
        Dim plik = IO.Path.Combine(Wyjscie, "test.ini")
        IO.File.Delete(plik)
        Dim ini As New Ini(plik)
        ' A key missing from a file that does not exist returns the given default.
        Assert.Equal("x", ini.Read("A", "k", "x"))
        ini.Save("A", "k", "1")
        ini.Save("B", "m", "2")
        ini.Save("A", "n", "3")
        ini.Save("A", "k", "4")
        ' Saving an existing key replaces its line in place, and a new key in section A goes
        ' inside [A] before [B], not at the end of the file.
        Assert.Equal({"[A]", "k=4", "n=3", "[B]", "m=2"}, IO.File.ReadAllLines(plik))
        Assert.Equal("2", ini.Read("B", "m", ""))
        Assert.Equal("", ini.Read("B", "k", ""))
    End Sub
End Class
