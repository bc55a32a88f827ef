Imports WindowsApplication1

Public Class RaportyTests
    ''' <summary>
    ''' New PDFs are looked for in a PDF folder under the user's profile.
    ''' </summary>
    Private Shared ReadOnly KatalogPdf As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>Text of the PDF that the print job adds to CUPS-PDF's folder.</summary>
    Friend Shared Function Wydruk(ByVal druk As Action) As String
        IO.Directory.CreateDirectory(KatalogPdf)
        ' One second is taken off the start time, so a file whose write time is rounded down to
        ' the same second still counts as new.
        Dim start = DateTime.Now.AddSeconds(-1)
        druk()
        ' Polls up to 60 times with half a second between tries, about 30 seconds in all, before
        ' throwing. Only the first new file found is read.
        For i = 1 To 60
            Dim nowe = IO.Directory.GetFiles(KatalogPdf).Where(Function(x) IO.File.GetLastWriteTime(x) >= start).ToArray()
            If nowe.Length > 0 Then
                ' A second's wait gives the print job time to finish writing the file before
                ' pdftotext reads it.
                Threading.Thread.Sleep(1000)
                ' The "-" argument makes pdftotext write to standard output. The output is read to
                ' the end before WaitForExit, so a full pipe cannot stall the child process.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & nowe(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim tekst = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return tekst
            End If
            Threading.Thread.Sleep(500)
        Next
        Throw New Exception("no PDF in " & KatalogPdf)
    End Function

    <Fact>
    Public Sub Kontrahenci_lista_w_kolejnosci_odb_z_naglowkiem_firmy_i_wydruk()
        Dim tekst As String = Nothing
        Dim pdf = Wydruk(Sub()
                             Ui.Run(Sub()
                                        Etiuda.Start()
                                        Sql("update firma set nodb='TRANS SP. Z O.O.', nodb1='UL. DLUGA 1'")
                                        ' The customers are inserted out of code order, K2 first,
                                        ' so the list must sort them by code.
                                        Sql("insert into zo (odb,nodb,kodb,modb,uodb) values ('K2','BETA','00-950','WARSZAWA','PROSTA 2'),('K1','ALFA','31-001','KRAKOW','RYNEK 1')," &
                                            "('K3','GAMMA','14-200','NOWE MIASTO LUBAWSKIE','ALEJA WOJSKA POLSKIEGO 124B')")
                                        Ui.Dialog(Of rzodbiorcami_drukowanie)(Sub(f)
                                                                                 tekst = f.RichTextBox1.Text
                                                                                 Ui.Zamknij()
                                                                                 Ui.Key(f.RichTextBox1, Keys.F5)
                                                                                 Ui.Key(f.RichTextBox1, Keys.Escape)
                                                                             End Sub)
                                        Ui.Handler(Glowna, "Button3_Click")
                                        Assert.Equal("_okno_: Przygotuj drukarke", Ui.Okna.Last)
                                    End Sub)
                         End Sub)
        ' The text opens with a line feed and then the company name and first address line from
        ' firma as a header.
        Assert.StartsWith(vbLf & "TRANS SP. Z O.O." & vbLf & "UL. DLUGA 1" & vbLf, tekst)
        ' The K1 row must lie after the header and before the K2 row, numbered 1 and 2 in code
        ' order.
        Assert.InRange(tekst.IndexOf("   1 K1       ALFA"), 1, tekst.IndexOf("   2 K2       BETA") - 1)
        Assert.Contains("KRAKOW", tekst)
        ' A town over 20 and a street over 25 characters are cut to their columns.
        Dim wiersze = tekst.Split(CChar(vbLf))
        Dim k1 = wiersze.First(Function(x) x.Contains(" K1 ")), k3 = wiersze.First(Function(x) x.Contains(" K3 "))
        ' Equal offsets for the two streets show the town column has a fixed width. The
        ' 21-character town is cut to 20, and the 27-character street is cut to 25 plus a trailing
        ' space.
        Assert.Equal(k1.IndexOf("RYNEK 1"), k3.IndexOf("ALEJA WOJSKA POLSKIEGO 12 "))
        Assert.EndsWith(" NOWE MIASTO LUBAWSKI ALEJA WOJSKA POLSKIEGO 12 ", k3)
        ' The printed PDF carries the same rows, including the cut town.
        Assert.Contains("TRANS SP. Z O.O.", pdf)
        Assert.Contains("ALFA", pdf)
        Assert.Contains("NOWE MIASTO LUBAWSKI", pdf)
    End Sub
    ''' <summary>The next window is form3, opened from the main window: klawisz on its grid opens the report, then Esc closes it.</summary>
    Private Shared Sub Z_ewidencji(ByVal klawisz As Keys)
        Ui.Dialog(Of form3)(Sub(f3)
                                Ui.Key(f3.DataGridView1, klawisz)
                                Ui.Key(f3.DataGridView1, Keys.Escape)
                            End Sub)
    End Sub

    Private Shared Sub Zlecenia()
        ' The first zt order matches the driver and country filters used below, and the second
        ' matches neither. The zl order shares the first one's driver and unloading country, and
        ' all carry the current date.
        Sql("insert into zt (nrd,data,data2,kierowca,nr_rej1,nr_rej2,nodb,nip_kraj_zal1,kraj_zal1,miejscowosc_zal1,nip_kraj_zal2,kraj_zal2,miejscowosc_zal2,fracht,x) values " &
            "('1',curdate(),curdate(),'KOWALSKI','WA111','WB222','ALFA','PL','POLSKA','KRAKOW','D','NIEMCY','BERLIN',1500,'X')," &
            "('2',curdate(),curdate(),'NOWAK','WA333','','BETA','PL','POLSKA','GDANSK','CZ','CZECHY','PRAHA',900,'')")
        Sql("insert into zl (nrd,data,data_zal,data2,kierowca,nr_rej1,platnik,nodb,nip_kraj_zal2,fracht,x) values ('7',curdate(),curdate(),curdate(),'KOWALSKI','WA111','ALFA','GAMMA','D',300,'')")
    End Sub

    <Fact>
    Public Sub Ewidencja_zestawienie_filtruje_zt_i_zl_i_drukuje_strony()
        Dim tekst As String = Nothing
        Dim pdf = Wydruk(Sub()
                             Ui.Run(Sub()
                                        Etiuda.Start()
                                        Zlecenia()
                                        Z_ewidencji(Keys.F10)
                                        Ui.Dialog(Of ewidencja_f10)(Sub(f)
                                                                       ' The driver box holds only the start of a surname
                                                                       ' and still matches, and "D" matches the unloading
                                                                       ' country code. The text is expected to list the zl
                                                                       ' order's recipient as well.
                                                                       f.ComboBox3.Text = "KOWAL"
                                                                       f.TextBox7.Text = "D"
                                                                       f.CheckBox1.Checked = True
                                                                       Ui.Key(f.ComboBox3, Keys.PageDown)
                                                                       tekst = f.RichTextBox1.Text
                                                                       Ui.Zamknij()
                                                                       Ui.Key(f.RichTextBox1, Keys.F5)
                                                                       Ui.Key(f.RichTextBox1, Keys.Escape)
                                                                   End Sub)
                                        Ui.Handler(Glowna, "Button2_Click")
                                    End Sub)
                         End Sub)
        Assert.Contains("KOWALSKI   WA111 WB222", tekst)
        Assert.Contains("D NIEMCY  BERLIN", tekst)
        Assert.DoesNotContain("NOWAK", tekst)
        Assert.Contains("Zlecenia transportu", tekst)
        Assert.Contains("GAMMA", tekst)
        ' pdftotext separates pages with a form feed, character 12. The zt order prints on page
        ' one and the zl order only on page two.
        Dim strony = pdf.Split(ChrW(12))
        Assert.Contains("BERLIN", strony(0))
        Assert.DoesNotContain("GAMMA", strony(0))
        Assert.Contains("GAMMA", strony(1))
    End Sub

    <Fact>
    Public Sub Ewidencja_zestawienie_bez_pasujacych_zlecen_nie_wymienia_zadnego()
        Dim tekst As String = Nothing
        Ui.Run(Sub()
                   Etiuda.Start()
                   Zlecenia()
                   Z_ewidencji(Keys.F10)
                   Ui.Dialog(Of ewidencja_f10)(Sub(f)
                                                  ' No order has this plate, so the list keeps its
                                                  ' title but no "Lp " table header.
                                                  f.TextBox2.Text = "XX999"
                                                  ' Button1 builds the report here instead of
                                                  ' PageDown.
                                                  f.Button1.PerformClick()
                                                  tekst = f.RichTextBox1.Text
                                                  Ui.Key(f.RichTextBox1, Keys.Escape)
                                              End Sub)
                   Ui.Handler(Glowna, "Button2_Click")
               End Sub)
        Assert.Contains("Ewidencja transportu", tekst)
        Assert.DoesNotContain("Lp ", tekst)
    End Sub

    <Fact>
    Public Sub Raport_miesieczny_grupuje_po_miesiacach_i_drukuje()
        Dim tekst As String = Nothing
        Dim pdf = Wydruk(Sub()
                             Ui.Run(Sub()
                                        Etiuda.Start()
                                        ' Three orders are for the chosen driver, one under MARZEC
                                        ' and two under KWIECIEŃ. The fourth belongs to another
                                        ' driver and is dropped by the driver filter.
                                        Sql("insert into zt (nrd,data,data2,kierowca,nr_rej1,nr_rej2,nodb,miejscowosc_zal1,fracht) values " &
                                            "('1','2025-03-10','2025-03-12','KOWALSKI','WA111','WB222','ALFA','KRAKOW',1500)," &
                                            "('2','2025-04-02','2025-04-03','KOWALSKI','WA111','','ALFA','GDANSK',800)," &
                                            "('3','2025-04-05','2025-04-06','NOWAK','WA333','','BETA','OPOLE',700)," &
                                            "('4','2025-04-20','2025-04-22','KOWALSKI','DWR 12345','DWR 6789A','ALFA','WROCLAW',1200)")
                                        Z_ewidencji(Keys.F11)
                                        Ui.Dialog(Of raport_kierowcow)(Sub(f)
                                                                          f.ComboBox3.Text = "KOWALSKI"
                                                                          f.TextBox8.Text = "01.01.2025"
                                                                          f.TextBox9.Text = "31.12.2025"
                                                                          Ui.Key(f.TextBox8, Keys.PageDown)
                                                                          tekst = f.RichTextBox1.Text
                                                                          Ui.Zamknij()
                                                                          Ui.Key(f.RichTextBox1, Keys.F5)
                                                                          Ui.Key(f.RichTextBox1, Keys.Escape)
                                                                      End Sub)
                                        Ui.Handler(Glowna, "Button2_Click")
                                    End Sub)
                         End Sub)
        ' Month headers are upper-case names. KRAKOW must lie between the two headers and GDANSK
        ' after the second.
        Dim marzec = tekst.IndexOf("MARZEC"), kwiecien = tekst.IndexOf("KWIECIEŃ")
        Assert.InRange(tekst.IndexOf("KRAKOW"), marzec, kwiecien)
        Assert.True(tekst.IndexOf("GDANSK") > kwiecien)
        ' Dates print as day.month.year, the plates joined by a slash, and prices with a comma and
        ' two decimals.
        Assert.Contains("10.03.2025", tekst)
        Assert.Contains("WA111/WB222", tekst)
        Assert.Contains("1500,00", tekst)
        ' Two plates over 17 characters together are cut to their column, before the price.
        Assert.Contains("DWR 12345/DWR 678     1200,00", tekst)
        Assert.DoesNotContain("OPOLE", tekst)
        ' The PDF carries the April group as well.
        Assert.Contains("GDANSK", pdf)
    End Sub
End Class
