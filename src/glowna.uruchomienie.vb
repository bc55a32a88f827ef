Imports System.Drawing.Printing
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports MySql.Data.Types

Imports PdfSharp
Imports PdfSharp.Pdf

Imports System.Drawing.Text


Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the main window first appears and prepares the program for use. It writes a
    ''' default config.ini if there is none, applies the colours, title and demo lock, fills the
    ''' month names and opens the database through polacz_z_baza. With the connection open, it
    ''' creates missing tables and removes duplicate vehicle rows. It then adds, widens or drops
    ''' columns so an older database reaches the layout the rest of the program reads. Most schema
    ''' steps first check information_schema or DESC, and the login dialog comes last, after the
    ''' schema is in place.
    ''' </summary>
    Private Sub glowna_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ss is only used further down, to hold the type text read for firma.nip_kraj.
        Dim ss As String
        ' config.ini next to the executable is created only when it is absent, so an existing or
        ' hand-edited file is never overwritten by these defaults.
        If File.Exists(Application.StartupPath & "\config.ini") Then
            'plik istnieje
        Else
            ' FileMode.Create with write access starts an empty file. The writer uses
            ' Encoding.Default, the system ANSI code page. Closing the StreamWriter also closes
            ' the underlying FileStream, so the file is complete and released before anything
            ' later opens it.
            Dim MyFileStream As New FileStream(Application.StartupPath & "\config.ini", FileMode.Create, FileAccess.Write)
            Dim MyStreamWriter As New StreamWriter(MyFileStream, System.Text.Encoding.Default)

            ' Writes an INI-style [Config] section with the keys login, haslo, serwer, port and
            ' baza, one per line, each ended with vbCrLf.
            MyStreamWriter.Write("[Config]" + vbCrLf)
            MyStreamWriter.Write("login=root" + vbCrLf)
            ' The haslo entry is written as the output of XOREncryption with klucz_szyfrujacy, not
            ' as the literal passed in, so whatever reads this key gets that routine's output.
            MyStreamWriter.Write("haslo=" + XOREncryption(klucz_szyfrujacy, "DB_PASSWORD") + vbCrLf)
            ' Server, port and schema name go in as plain text. The schema name is the value the
            ' information_schema checks below compare against through baza.
            MyStreamWriter.Write("serwer=127.0.0.1" + vbCrLf)
            MyStreamWriter.Write("port=3307" + vbCrLf)
            MyStreamWriter.Write("baza=firma0" + vbCrLf)
            MyStreamWriter.Close()

        End If

        ' Colours are kept as "RRR;GGG;BBB" text with each component padded to three characters.
        ' The leading space in kolor2 and kolor4 keeps the fixed positions 1, 5 and 9 that the Mid
        ' calls below rely on.
        kolor1 = "216;228;248" 'menu, obramowanie
        kolor2 = " 30;144;255" 'wybrany prostokat
        kolor3 = "206;228;255" 'paski narzedziowe
        kolor4 = " 51;153;255" 'pasek postepu
        kolor5 = "216;228;248" 'tekst, puste rozne
        kolor6 = "216;228;248" 'nazwa puste edit
        kolor7 = "216;228;248" 'edit enabled
        kolor8 = "216;228;248" 'edit disabled

        ' demo is set to True right here, so the expiry check below runs on every start.
        demo = True

        ' IIf adds the demo suffix to the window title only while demo is True.
        Me.Text = "Etiuda - moduł transportowy" + IIf(demo, " - wersja demo", "")
        If demo Then
            ' Today's date is formatted as yyyy.MM.dd text and compared with the fixed cutoff.
            ' When today is later, the end-of-trial message is shown modally and the main controls
            ' are switched off.
            If Format(Now, "yyyy.MM.dd") > Convert.ToDateTime("2019.09.30") Then
                _okno_.Label1.Text = "Koniec wersji testowej"
                _okno_.ShowDialog()
                ' Button1 stays enabled, and startup does not stop here. All of the database
                ' preparation below still runs after the lock.
                Button2.Enabled = False
                Button3.Enabled = False
                Button4.Enabled = False
                Button5.Enabled = False
                MenuStrip1.Enabled = False

            End If
        End If

        ' Each Mid(colour, start, 3) returns one three-character component, which is converted
        ' implicitly to an Integer for Color.FromArgb. For "216;228;248" the three calls give
        ' "216", "228" and "248". For " 30;144;255" the first call gives " 30", which converts to
        ' 30.
        Me.BackColor = Color.FromArgb(Mid(kolor1, 1, 3), Mid(kolor1, 5, 3), Mid(kolor1, 9, 3))
        ' kolor3 colours Button1, the tool strip and the menu strip, while kolor1 above sets the
        ' form background.
        Button1.BackColor = Color.FromArgb(Mid(kolor3, 1, 3), Mid(kolor3, 5, 3), Mid(kolor3, 9, 3))
        ToolStrip1.BackColor = Color.FromArgb(Mid(kolor3, 1, 3), Mid(kolor3, 5, 3), Mid(kolor3, 9, 3))
        MenuStrip1.BackColor = Color.FromArgb(Mid(kolor3, 1, 3), Mid(kolor3, 5, 3), Mid(kolor3, 9, 3))

        ' Months are stored from index 1, so a month number from 1 to 12 indexes miesiace directly
        ' without subtracting one.
        miesiace(1) = "Styczeń"
        miesiace(2) = "Luty"
        miesiace(3) = "Marzec"
        miesiace(4) = "Kwiecień"
        miesiace(5) = "Maj"
        miesiace(6) = "Czerwiec"
        miesiace(7) = "Lipiec"
        miesiace(8) = "Sierpień"
        miesiace(9) = "Wrzesień"
        miesiace(10) = "Październik"
        miesiace(11) = "Listopad"
        miesiace(12) = "Grudzień"

        ' Everything that follows depends on the connection state checked next. If the connection
        ' is Closed, all database work is skipped, the login dialog included.
        polacz_z_baza()

        ' Any state other than Closed counts as connected. No statement in this block catches
        ' exceptions, so one failing statement ends the handler and leaves every later step, login
        ' included, undone.
        If conn.State <> ConnectionState.Closed Then

            ' tryb is set to "Online" only on this path. When the connection stays closed, it
            ' keeps whatever value it had before.
            tryb = "Online"

            ' Counting information_schema.tables rows for one name within schema baza gives 1 when
            ' the table exists and 0 when it does not. LIKE acts as plain equality here because
            ' none of the checked table names contain % or _.
            sql = "select count(*) from information_schema.tables where table_name like 'firma' and table_schema='" + baza + "' ;"
            myCommand.CommandText = sql
            ' ExecuteScalar returns the count as a boxed number, and the late-bound comparison
            ' with "1" treats it numerically. Only a missing firma table is created and then
            ' seeded through utworz_firma and wstaw_do_firma.
            If myCommand.ExecuteScalar = "1" Then
            Else
                utworz_firma()
                wstaw_do_firma()
            End If

            ' Same existence test for prawa, the table that also holds the passwords reworked near
            ' the end of this handler.
            sql = "select count(*) from information_schema.tables where table_name like 'prawa' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            Dim ile As Int16
            ' From here on the count is converted to Int16 before it is compared, which gives the
            ' same 0 or 1 result as the string comparison above.
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then

            Else
                ' prawa is created and seeded only when it is missing, so an existing table keeps
                ' its rows.
                utworz_prawa()
                wstaw_do_prawa()

            End If


            ' zl is checked here, but its layout can still be replaced further down if it lacks
            ' the XODB column.
            sql = "select count(*) from information_schema.tables where table_name like 'zl' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then

            Else

                ' A newly created zl restarts its document counter: LicznikDowodowZL in section
                ' Strona1 is saved as "0" through param.
                utworz_zl()
                param.Save("Strona1", "LicznikDowodowZL", "0")

            End If


            sql = "select count(*) from information_schema.tables where table_name like 'zt' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)


            If ile = 1 Then
                ' When zt already exists, only a non-numeric LicznikDowodowZT is reset to "0", so
                ' a valid running counter survives restarts. The default "" returned for a missing
                ' key is not numeric, so a missing counter is reset too.
                If Not IsNumeric(param.Read("Strona1", "LicznikDowodowZT", "")) Then param.Save("Strona1", "LicznikDowodowZT", "0")
            Else

                ' A new zt always starts its counter at "0", matching the zl handling above.
                utworz_zt()
                param.Save("Strona1", "LicznikDowodowZT", "0")


            End If

            ' zo, flota and kierowcy have only a create call and no matching insert call here.
            sql = "select count(*) from information_schema.tables where table_name like 'zo' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then
            Else
                utworz_zo()
            End If


            sql = "select count(*) from information_schema.tables where table_name like 'flota' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then

            Else
                utworz_flota()
            End If


            ' pojazd1 and pojazd2 are seeded through their wstaw_do_ methods, but only when the
            ' table is created at this step.
            sql = "select count(*) from information_schema.tables where table_name like 'pojazd1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then

            Else
                utworz_pojazd1()
                wstaw_do_pojazd1()
            End If


            sql = "select count(*) from information_schema.tables where table_name like 'pojazd2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then

            Else
                utworz_pojazd2()
                wstaw_do_pojazd2()
            End If

            sql = "select count(*) from information_schema.tables where table_name like 'kierowcy' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ile = Convert.ToInt16(myCommand.ExecuteScalar)
            If ile = 1 Then
            Else
                utworz_kierowcy()
            End If

            Dim licznik1 As Long
            Dim licznik2 As Long



            ' COUNT(column) skips NULLs, while COUNT(DISTINCT column) counts each value once, so
            ' any difference means a registration number repeats. For example, 5 rows holding 4
            ' different numbers give 5 against 4 and trigger the rebuild.
            sql = "select count(nr_rej1) from pojazd1 ;"
            myCommand.CommandText = sql
            licznik1 = CType(myCommand.ExecuteScalar, Long)

            sql = "select count(distinct nr_rej1) from pojazd1 ;"
            myCommand.CommandText = sql
            licznik2 = CType(myCommand.ExecuteScalar, Long)

            ' Equal counts mean every non-NULL nr_rej1 value is unique, and the table is left as
            ' it is.
            If licznik1 <> licznik2 Then


                ' GROUP BY nr_rej1 without aggregates keeps one row per number, and which of the
                ' duplicate rows survives is left to MySQL. CREATE TABLE ... SELECT copies the
                ' columns and rows but not the keys or indexes of pojazd1.
                sql = "create table if not exists pojazd1_new select * from pojazd1 group by nr_rej1;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

                ' The original has to be dropped before the rename, because RENAME TABLE fails
                ' while the target name is still taken.
                sql = "drop table pojazd1 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

                ' After the rename, pojazd1 holds the deduplicated rows under its old name, so
                ' code elsewhere that uses the name is unaffected.
                sql = "rename table pojazd1_new to pojazd1  ;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

            End If


            ' Rows with an empty registration number are deleted after deduplication, so an
            ' empty-string group kept by GROUP BY is cleared as well.
            sql = "delete from pojazd1 where nr_rej1=''  ;"
            myCommand.CommandText = sql
            myCommand.ExecuteNonQuery()

            ' Same duplicate check, rebuild and empty-number cleanup as for pojazd1, keyed on
            ' nr_rej2.
            sql = "select count(nr_rej2) from pojazd2 ;"
            myCommand.CommandText = sql
            licznik1 = CType(myCommand.ExecuteScalar, Long)

            sql = "select count(distinct nr_rej2) from pojazd2 ;"
            myCommand.CommandText = sql
            licznik2 = CType(myCommand.ExecuteScalar, Long)

            If licznik1 <> licznik2 Then


                sql = "create table if not exists pojazd2_new select * from pojazd2 group by nr_rej2;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

                sql = "drop table pojazd2 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

                sql = "rename table pojazd2_new to pojazd2  ;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()

            End If


            sql = "delete from pojazd2 where nr_rej2=''  ;"
            myCommand.CommandText = sql
            myCommand.ExecuteNonQuery()


            'zmiana MyISAM
            sql = "select table_name from information_schema.tables where table_schema='" + baza + "' and engine<>'MyISAM' "
            ' ExecuteScalar returns only the first column of the first row, so at most one
            ' non-MyISAM table is converted per start, and any others are converted on later
            ' starts.
            myCommand.CommandText = sql
            ' When no table matches, ExecuteScalar returns Nothing, and Convert.ToString turns
            ' that into an empty string, which the length test below treats as nothing to convert.
            Dim tabela As String = Convert.ToString(myCommand.ExecuteScalar())

            If Len(tabela) > 0 Then

                sql = "ALTER TABLE " + tabela + " ENGINE='MyISAM' ;"
                myCommand.CommandText = sql
                ' DDL statements in this handler go through ExecuteScalar. The returned value is
                ' ignored and only the side effect matters.
                myCommand.ExecuteScalar()

            End If

            ' GetCommandLineArgs includes the program path as its first element, so the loop looks
            ' at that path too. Only an element exactly equal to "awaria" starts the maintenance
            ' dialog.
            Dim argumenty As String() = Environment.GetCommandLineArgs()
            Dim argument As String
            For Each argument In argumenty

                ' The length test is a quick filter before the exact comparison, and "awaria"
                ' itself is six characters long.
                If Len(argument) = 6 Then
                    If argument = "awaria" Then
                        _okno_.Label1.Text = "Tryb awaryjny"
                        _okno_.ShowDialog()
                        ' tn is set to "N" before the yes/no dialog opens. ShowDialog blocks until
                        ' the dialog closes, after which taknie holds the answer, and only "T"
                        ' runs sprawdz_odb.
                        _oknotn_.tn = "N"
                        _oknotn_.Label1.Text = "Sprawdzić pole ODB w ZT ?"
                        _oknotn_.ShowDialog()
                        If _oknotn_.taknie = "T" Then
                            sprawdz_odb()
                        End If


                        ' The closing message appears whether or not the check ran, and startup
                        ' then continues normally.
                        _okno_.Label1.Text = "Koniec"
                        _okno_.ShowDialog()
                    End If
                End If
            Next

            ' These six conversions to utf8 with Polish collation run on every start without a
            ' prior check. Each named table must therefore exist by now, which the creation steps
            ' above ensure.
            sql = "ALTER TABLE flota CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "ALTER TABLE kierowcy CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "ALTER TABLE prawa CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "ALTER TABLE zl CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "ALTER TABLE zo CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "ALTER TABLE zt CONVERT TO CHARACTER SET utf8 COLLATE utf8_polish_ci; ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            ' CONCAT joins the three name parts with spaces, and only the first firma row is read.
            ' If any part is NULL, MySQL returns NULL, and Convert.ToString of the resulting
            ' DBNull gives an empty string, so the label would be blank.
            sql = "select concat(nodb,' ',nodb1,' ',nodb2) from firma ;"
            myCommand.CommandText = sql
            ' The name is upper-cased before being stored in firma_nazwa and shown in the first
            ' tool strip label.
            firma_nazwa = Convert.ToString(myCommand.ExecuteScalar).ToUpper
            ToolStripLabel1.Text = firma_nazwa
            ' ToolStripLabel2 is cleared here and filled with nazwisko only after a successful
            ' login at the end of the handler.
            ToolStripLabel2.Text = ""


            sql = "update zl set nrd='430' where nrd='1';"
            myCommand.CommandText = sql


            Dim ssh As Int16
            ' A missing XODB column marks an older zl layout. zl is then dropped with its rows and
            ' rebuilt, so this step must run before every zl column step below; otherwise those
            ' steps would work on a table about to be replaced.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='XODB' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
            Else

                sql = "drop table zl ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                ' WHERE 0 is always false, so zl receives zt's column layout with no rows. This
                ' copies the columns but not zt's keys or indexes.
                sql = "create table zl select * from zt where 0 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                ' Each X column is placed after the one added just before it, starting after MODB.
                ' The order of these statements fixes the column order, and MODB must exist in the
                ' layout copied from zt.
                sql = "ALTER TABLE zl ADD XNIP_KRAJ VARCHAR(3) after MODB ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XREGON VARCHAR(13) after XNIP_KRAJ ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XODB VARCHAR(8) after XREGON ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XNODB VARCHAR(50) after XODB ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XNODB1 VARCHAR(50) after XNODB ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XUODB VARCHAR(25) after XNODB1 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XKODB VARCHAR(6) after XUODB ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE zl ADD XMODB VARCHAR(20) after XKODB  ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            Dim ssqi As Int16
            ' From here on, each zl column is added only when information_schema shows it missing.
            ' The same pattern repeats for every column that follows, with ssqi or ssh holding the
            ' count.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='platnik' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD platnik VARCHAR(50) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='platnik_fracht' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                ' platnik_fracht uses DOUBLE(14,2) with a NULL default, so existing rows get NULL
                ' rather than zero.
                sql = "ALTER TABLE zl ADD platnik_fracht double(14,2) DEFAULT NULL ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix_zal' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                ' AFTER data_zal requires data_zal to exist in zl. czas_zal below is placed after
                ' prefix_zal, so prefix_zal has to be added first.
                sql = "ALTER TABLE zl ADD prefix_zal VARCHAR(2) after data_zal;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas_zal' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas_zal VARCHAR(5) after prefix_zal;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix2_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                ' With no AFTER clause, the column is appended at the end of zl, so its position
                ' depends on when it was first added.
                sql = "ALTER TABLE zl ADD prefix2_zal1 VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas2_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas2_zal1 VARCHAR(5) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix3_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD prefix3_zal1 VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas3_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas3_zal1 VARCHAR(5) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD prefix_roz VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas_roz VARCHAR(5) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix2_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD prefix2_roz VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas2_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas2_roz VARCHAR(5) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='prefix3_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD prefix3_roz VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='czas3_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD czas3_roz VARCHAR(5) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            ' ladunek is a free-text column of up to 80 characters, appended at the end.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='ladunek' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD ladunek VARCHAR(80);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='dowod' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                ' dowod goes after kierowca, and telefon goes after dowod, so these two steps must
                ' stay in this order.
                sql = "ALTER TABLE zl ADD dowod VARCHAR(10) after kierowca;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='telefon' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD telefon VARCHAR(20) after dowod ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
                ' An existing firma_zal1 is reset to varchar(40) with Polish collation and a NULL
                ' default on every start. A missing one is added as plain varchar(40).
                sql = "ALTER TABLE zl MODIFY firma_zal1 varchar(40) COLLATE utf8_polish_ci DEFAULT NULL;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            Else

                sql = "ALTER TABLE zl ADD firma_zal1 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            ' The second and third company columns for both zal groups follow the same
            ' add-if-missing pattern, without a per-start MODIFY.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma2_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD firma2_zal1 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma3_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD firma3_zal1 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma_zal2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD firma_zal2 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma2_zal2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD firma2_zal2 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='firma3_zal2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
            Else

                sql = "ALTER TABLE zl ADD firma3_zal2 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='plik_druku' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD plik_druku VARCHAR(1);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            ' Street columns for the second and third entries of zal1 and zal2 follow the same
            ' pattern, each varchar(40).
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='ulica2_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
            Else

                sql = "ALTER TABLE zl ADD ulica2_zal1 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='ulica3_zal1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
            Else

                sql = "ALTER TABLE zl ADD ulica3_zal1 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='ulica2_zal2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
            Else

                sql = "ALTER TABLE zl ADD ulica2_zal2 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='ulica3_zal2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then
            Else

                sql = "ALTER TABLE zl ADD ulica3_zal2 VARCHAR(40);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            ' DATE columns added without a default hold NULL for every existing zl row until they
            ' are written.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='data2_zal' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zl ADD data2_zal DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='data3_zal' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zl ADD data3_zal DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='data2_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zl ADD data2_roz DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='data3_roz' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zl ADD data3_roz DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='nr_fv' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD nr_fv VARCHAR(8);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            ' Only email is checked, yet telefon and fax are added with it, so the three columns
            ' are expected to appear together. If email is missing while telefon already exists,
            ' the second ALTER raises a duplicate-column error.
            sql = "select count(*) from information_schema.columns where table_name like 'prawa' and column_name='email' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else


                sql = "ALTER TABLE prawa ADD email VARCHAR(30);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE prawa ADD telefon VARCHAR(30);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "ALTER TABLE prawa ADD fax VARCHAR(30);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            ' zl.FV_NRD is added if missing but is not resized when present.
            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='FV_NRD' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

            Else

                sql = "ALTER TABLE zl ADD FV_NRD VARCHAR(20) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If
            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='FV_NRD' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssqi = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssqi = 1 Then

                ' An existing zt.FV_NRD is set to VARCHAR(20) on every start so that differently
                ' sized older columns end up matching. A missing one is added.
                sql = "ALTER TABLE zt MODIFY FV_NRD VARCHAR(20) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            Else

                sql = "ALTER TABLE zt ADD FV_NRD VARCHAR(20) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='ODB' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zt ADD ODB VARCHAR(8) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='OPERATOR' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                ' OPERATOR is placed after TEZ, which must already exist in zt.
                sql = "ALTER TABLE zt ADD OPERATOR VARCHAR(2) after  TEZ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'pojazd1' and column_name='STATUS' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                ' STATUS is filled with 'A' for every existing vehicle only when the column is
                ' first added. Rows inserted later keep NULL unless the inserting code sets it.
                sql = "ALTER TABLE pojazd1 ADD STATUS VARCHAR(1) COLLATE utf8_polish_ci DEFAULT NULL;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "UPDATE pojazd1 set STATUS='A' "
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'pojazd2' and column_name='STATUS' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                ' Same STATUS column and 'A' fill for pojazd2, done only once, when the column
                ' appears.
                sql = "ALTER TABLE pojazd2 ADD STATUS VARCHAR(1) COLLATE utf8_polish_ci DEFAULT NULL;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "UPDATE pojazd2 set STATUS='A' "
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            'na varchar
            Dim tt As String

            ' DESC with a column name returns one row describing that column, and its Type field
            ' holds text such as varchar(2). The result of Read is not checked, so the column must
            ' exist, or GetValue fails on an empty reader.
            sql = "desc `zo` nip_kraj ;"
            myCommand.CommandText = sql
            myReader = myCommand.ExecuteReader()
            myReader.Read()
            tt = myReader.GetValue(myReader.GetOrdinal("Type"))
            ' The reader has to be closed before myCommand runs another statement, because the
            ' connection handles one open reader at a time.
            myReader.Close()

            ' nalezy receives "2" and the type text. When it returns True, nip_kraj is widened to
            ' varchar(3).
            If nalezy("2", tt) Then
                sql = "alter table `zo` modify nip_kraj varchar(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zo' and column_name='TEL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else


                ' TEL2 is placed after tel, so zo must already have a tel column.
                sql = "ALTER TABLE zo ADD TEL2 VARCHAR(100) after tel ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If



            sql = "desc `firma` nip_kraj ;"
            myCommand.CommandText = sql
            myReader = myCommand.ExecuteReader()
            myReader.Read()
            ' Same DESC read as for zo, here storing the type of firma.nip_kraj in ss.
            ss = myReader.GetValue(myReader.GetOrdinal("Type"))
            myReader.Close()

            If nalezy("2", ss) Then
                sql = "alter table `firma` modify nip_kraj varchar(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If

            ' Nine columns are dropped from flota when present. Dropping discards their values,
            ' and nothing here copies them elsewhere. Seven of the same names are added to
            ' kierowcy below as VARCHAR(30).
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='VIN' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop VIN ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='WAZNOSC_OC' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop WAZNOSC_OC ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='PRZEGLAD' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop PRZEGLAD ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='RODZAJ_NACZEPY' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop RODZAJ_NACZEPY ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='VIN2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop VIN2 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='WAZNOSC_OC2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop WAZNOSC_OC2 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='PRZEGLAD2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop PRZEGLAD2 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='RODZAJ_NACZEPY2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop RODZAJ_NACZEPY2 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            sql = "select count(*) from information_schema.columns where table_name like 'flota' and column_name='EURO' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then
                sql = "ALTER TABLE flota drop EURO ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If
            'jesli nie ma telefon w kierowcy z zo; 
            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='dowod' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' kierowcy columns are appended in the order of these steps. The exceptions are
                ' badania after paszport and uprawnienia_data after uprawnienia, whose AFTER
                ' clauses require those columns to be added earlier.
                sql = "ALTER TABLE kierowcy ADD dowod VARCHAR(10) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='telefon' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD telefon VARCHAR(20) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='paszport' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD paszport VARCHAR(10) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='badania' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' badania is a DATE column, so existing drivers get NULL in it.
                sql = "ALTER TABLE kierowcy ADD badania DATE after paszport;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='uprawnienia' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD uprawnienia VARCHAR(20);"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='uprawnienia_data' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD uprawnienia_data DATE after uprawnienia;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='WAZNOSC_OC' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' These VARCHAR(30) columns carry names also removed from flota above, but they
                ' start empty for every driver.
                sql = "ALTER TABLE kierowcy ADD WAZNOSC_OC VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='PRZEGLAD' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD PRZEGLAD VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='RODZAJ_NACZEPY' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD RODZAJ_NACZEPY VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='VIN2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD VIN2 VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If
            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='WAZNOSC_OC2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD WAZNOSC_OC2 VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='PRZEGLAD2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD PRZEGLAD2 VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'kierowcy' and column_name='RODZAJ_NACZEPY2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE kierowcy ADD RODZAJ_NACZEPY2 VARCHAR(30) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            Dim ty As String
            sql = "desc zo UODB ;"
            myCommand.CommandText = sql
            myReader = myCommand.ExecuteReader()
            myReader.Read()
            ' The type text is read into ty the same way as for nip_kraj, with the reader closed
            ' before the next statement.
            ty = myReader.GetValue(myReader.GetOrdinal("Type"))
            myReader.Close()

            ' When nalezy matches "25" against the UODB type, the column is widened to
            ' varchar(35). MODB below follows the same rule with "20".
            If nalezy("25", ty) Then
                sql = "alter table zo modify UODB varchar(35) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If

            sql = "desc zo MODB ;"
            myCommand.CommandText = sql
            myReader = myCommand.ExecuteReader()
            myReader.Read()
            ty = myReader.GetValue(myReader.GetOrdinal("Type"))
            myReader.Close()

            If nalezy("20", ty) Then
                sql = "alter table zo modify MODB varchar(35) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If

            'te dotyczyły tez haslo do md5
            sql = "desc `prawa` haslo ;"
            ' Reads the current type of prawa.haslo to decide whether stored passwords still need
            ' converting.
            myCommand.CommandText = sql
            myReader = myCommand.ExecuteReader()
            myReader.Read()
            tt = myReader.GetValue(myReader.GetOrdinal("Type"))
            myReader.Close()

            ' The column has to be widened before the update, because MySQL's MD5 yields 32
            ' hexadecimal characters that would not fit a 10-character column. Each existing
            ' password is then replaced by its hash, so this conversion is tied to the type check
            ' that guards the widening.
            If nalezy("10", tt) Then
                sql = "alter table `prawa` modify haslo varchar(32) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                sql = "update prawa set haslo=md5(haslo) "
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()
            End If


            ' On every start, rows with an empty nazwisko get the hash that loginn.MD5 produces
            ' for an empty string, so such an entry always carries the empty-password hash. The
            ' hash text is placed directly into the statement.
            sql = "update prawa set haslo='" + My.Forms.loginn.MD5("") + "' where nazwisko='' ;"
            myCommand.CommandText = sql
            myCommand.ExecuteScalar()

            sql = "select count(*) from information_schema.columns where table_name like 'zl' and column_name='DATA2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                ' zl.DATA2 is added without filling it, so it stays NULL for older rows.
                sql = "ALTER TABLE zl ADD DATA2 DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='DATA2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                sql = "ALTER TABLE zt ADD DATA2 DATE ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

                ' A newly added zt.DATA2 is filled from DATA, so existing documents get a value
                ' the moment the column appears.
                sql = "UPDATE zt set DATA2=DATA ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='WAGA_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' The WAGA columns for the three zal1 entries are stored as two-character text.
                sql = "ALTER TABLE zt ADD WAGA_ZAL1 VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='WAGA2_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD WAGA2_ZAL1 VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='WAGA3_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD WAGA3_ZAL1 VARCHAR(2) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='PODJAZD' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then

            Else

                ' PODJAZD and FRACHT_KM are integer columns with display width 6, and existing
                ' rows get NULL in them.
                sql = "ALTER TABLE zt ADD PODJAZD int(6) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='FRACHT_KM' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD FRACHT_KM int(6) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KOD2_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' Postal code, town, NIP country and country columns for the second and third
                ' entries of ZAL1 and ZAL2 follow, all appended to the end of zt.
                sql = "ALTER TABLE zt ADD KOD2_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='MIEJSCOWOSC2_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD MIEJSCOWOSC2_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='NIP_KRAJ2_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                ' The NIP country columns are three characters wide, the same width nip_kraj is
                ' widened to in zo and firma.
                sql = "ALTER TABLE zt ADD NIP_KRAJ2_ZAL1 VARCHAR(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KRAJ2_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KRAJ2_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KOD3_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KOD3_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='MIEJSCOWOSC3_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD MIEJSCOWOSC3_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='NIP_KRAJ3_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD NIP_KRAJ3_ZAL1 VARCHAR(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KRAJ3_ZAL1' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KRAJ3_ZAL1 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KOD2_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KOD2_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='MIEJSCOWOSC2_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD MIEJSCOWOSC2_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='NIP_KRAJ2_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD NIP_KRAJ2_ZAL2 VARCHAR(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KRAJ2_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KRAJ2_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KOD3_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KOD3_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If

            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='MIEJSCOWOSC3_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD MIEJSCOWOSC3_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='NIP_KRAJ3_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD NIP_KRAJ3_ZAL2 VARCHAR(3) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            sql = "select count(*) from information_schema.columns where table_name like 'zt' and column_name='KRAJ3_ZAL2' and table_schema='" + baza + "';"
            myCommand.CommandText = sql
            ssh = Convert.ToInt16(myCommand.ExecuteScalar)
            If ssh = 1 Then


            Else

                sql = "ALTER TABLE zt ADD KRAJ3_ZAL2 VARCHAR(40) ;"
                myCommand.CommandText = sql
                myCommand.ExecuteScalar()

            End If


            ' loginn is shown modally only when nobody is logged in yet. zalogowany is read again
            ' afterwards, so the label below is filled only when it ended up True.
            If Not zalogowany Then

                loginn.ShowDialog()

            End If

            If zalogowany Then
                ' nazwisko fills the second tool strip label, next to the company name shown
                ' earlier.
                ToolStripLabel2.Text = nazwisko
            End If

        Else


        End If


    End Sub


End Class
