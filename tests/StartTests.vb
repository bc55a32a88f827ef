Imports WindowsApplication1

Public Class StartTests
    <Fact>
    Public Sub Start_na_pustej_bazie_tworzy_tabele_i_loguje()
        Ui.Run(Sub()
                   Etiuda.Start()
                   Assert.Equal("_okno_: Koniec wersji testowej", Ui.Okna(0))
                   Assert.True(Glowna.zalogowany)
                   Assert.Equal("ADMINISTRATOR", Glowna.ToolStripLabel2.Text)
               End Sub)
        For Each t In {"firma", "prawa", "zl", "zt", "zo", "flota", "pojazd1", "pojazd2", "kierowcy"}
            Assert.Equal(1L, Convert.ToInt64(Sql("select count(*) from information_schema.tables where table_schema=@p0 and table_name=@p1", Baza, t)))
        Next
    End Sub
End Class
