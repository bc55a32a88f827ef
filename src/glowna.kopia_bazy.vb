' Makes a zipped backup of a MySQL database and lets the user save it. kopia_zbiorow_new reads the
' table list from information_schema and runs mysqldump.exe once per table, writing each dump to a
' .sql file in the BACKUP folder under the startup path. kopia_zbiorow instead has the server
' export a fixed set of tables with SELECT INTO OUTFILE to .txt files. Both then pack the files
' with 7za.exe, if it is present, into a time-stamped zip, offer it through SaveFileDialog1,
' report the outcome in _okno_ and delete the local zip. Both use the form's shared sql text and
' myCommand, which must already have an open connection and no open reader.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Xml.XPath
Imports System.Math
Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    Function kopia_zbiorow_new
        If Directory.Exists(Application.StartupPath & "\BACKUP") = True Then
        Else
            Try
                Directory.CreateDirectory(Application.StartupPath & "\BACKUP")
            Catch ex As Exception

            End Try
        End If
        Try
            ' Deletes every file in BACKUP and its subfolders, so the later *.sql listing finds
            ' only this run's dumps. An UnauthorizedAccessException stops the loop at the first
            ' refused file; any other exception propagates.
            For Each X As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.*", SearchOption.AllDirectories)
                File.Delete(X)
            Next
        Catch ex2 As UnauthorizedAccessException

        End Try
        Try
            For Each X2 As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.zip", SearchOption.AllDirectories)
                File.Delete(X2)
            Next
        Catch ex2 As UnauthorizedAccessException

        End Try
        Dim pl_nazwa As String
        ' Takes yy, MM and dd from a yyyy.MM.dd string, plus the characters at positions 1–2, 4–5
        ' and 7–8 of the long time string; for a time of "14:03:09" that part is "140309".
        Dim nazwa_bk() As String = {Mid(Format(Now, "yyyy.MM.dd"), 3, 2), Mid(Format(Now, "yyyy.MM.dd"), 6, 2), Mid(Format(Now, "yyyy.MM.dd"), 9, 2), Mid(Date.Now.ToLongTimeString, 1, 2), Mid(Date.Now.ToLongTimeString, 4, 2), Mid(Date.Now.ToLongTimeString, 7, 2)}
        pl_nazwa = String.Concat(nazwa_bk)
        Dim licz As Long
        ' The count uses the same filter as the query at 46, so the array fits exactly the names
        ' read. LIKE '1%' skips every table whose name starts with "1".
        sql = "select count(*) from information_schema.tables where table_name not like '1%'  and table_schema=@baza;"
        myCommand.CommandText = sql
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@baza", baza)
        licz = myCommand.ExecuteScalar
        ' VB array bounds are upper limits, so a count of 3 gives four slots (0–3); the unused
        ' last slot stays Nothing.
        Dim nazwy_tabel() As String = New String(licz) {}
        Dim nr_tabeli As Integer = 0
        sql = "select * from information_schema.tables where table_name not like '1%'  and table_schema=@baza;"
        myCommand.CommandText = sql
        ' The reader still needs @baza, so the parameters are cleared only after it closes at 53.
        myReader = myCommand.ExecuteReader
        Do While myReader.Read
            nazwy_tabel(nr_tabeli) = myReader.GetValue(myReader.GetOrdinal("table_name"))
            nr_tabeli = nr_tabeli + 1
        Loop
        myReader.Close()
        myCommand.Parameters.Clear()


        For y As Integer = 0 To nazwy_tabel.Length - 1
            ' The unused slot is Nothing and converts to an empty string, so it is skipped here.
            If Len(Convert.ToString(nazwy_tabel(y))) = 0 Then
            Else
                Dim plik_sql As String = Application.StartupPath & "\BACKUP\" & nazwy_tabel(y) & ".sql"
                Dim psi As New System.Diagnostics.ProcessStartInfo(Application.StartupPath & "\mysqldump.exe")
                ' Each piece is quoted separately by argument_cmd. The password is appended
                ' directly to -p because mysqldump reads a separate word after -p as a database
                ' name rather than the password.
                psi.Arguments = argument_cmd("-u" & user2) & " " & argument_cmd("-p" & pass2) & " " & argument_cmd("-P" & port) & " " & argument_cmd("-h" & serwer) & " " & argument_cmd(baza) & " " & argument_cmd(nazwy_tabel(y))
                ' Redirecting standard output requires UseShellExecute to be False.
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                psi.CreateNoWindow = True
                Using fs As New FileStream(plik_sql, FileMode.Create, FileAccess.Write)
                    Try
                        Using proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
                            ' Copies the raw byte stream, so the dump's bytes are not re-encoded.
                            ' Reading to the end before WaitForExit keeps the child from blocking
                            ' on a full pipe.
                            proc.StandardOutput.BaseStream.CopyTo(fs)
                            proc.WaitForExit()
                        End Using
                    Catch ex As System.ComponentModel.Win32Exception
                        _okno_.Label1.Text = "Nie można uruchomić mysqldump.exe - kopia nie powstała"
                        _okno_.ShowDialog()
                        ' Leaves any .sql files already written in BACKUP; the cleanup at 22
                        ' removes them on the next run.
                        Exit Function
                    End Try
                End Using
            End If
        Next
        Dim di_i As New DirectoryInfo(Application.StartupPath & "\BACKUP")
        Dim lista_plikow As String = ""
        For Each fi_i As FileInfo In di_i.GetFiles("*.sql")
                ' Builds a space-separated list of full paths, each in quotes so that folder names
                ' with spaces survive cmd.
                lista_plikow = lista_plikow & """" & Application.StartupPath & "\BACKUP\" & fi_i.Name & """ "
        Next
        ' Without 7za.exe, no zip is made and the .sql files remain in BACKUP.
        If IO.File.Exists(Application.StartupPath & "\7za.exe") = True Then
            ' cmd /C strips the outermost pair of quotes and keeps the inner quoted paths. "a -y"
            ' adds the files to the archive and answers yes to prompts. The True argument makes
            ' Shell wait until 7za finishes, so the deletions below run only after packing.
            Shell("cmd /C "" """ & Application.StartupPath & "\7za"" a -y """ & Application.StartupPath & "\BACKUP\" & pl_nazwa & ".zip"" " & lista_plikow & " """, vbHide, True)

            Try
                For Each X2 As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.sql", SearchOption.AllDirectories)
                    File.Delete(X2)
                Next
            Catch ex2 As UnauthorizedAccessException

            End Try
            SaveFileDialog1.Filter = "ZIP (*.zip)|*.zip"
            SaveFileDialog1.FileName = pl_nazwa & ".zip"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If SaveFileDialog1.FileName.Equals("") Then
                Else
                    ' Windows paths are case-insensitive, so ".ZIP" finds the ".zip" just written.
                    ' An existing target file is overwritten.
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\BACKUP\" & pl_nazwa & ".ZIP", SaveFileDialog1.FileName, True)
                    _okno_.Label1.Text = "Gotowe"
                    _okno_.ShowDialog()
                End If
            Else
                _okno_.Label1.Text = "Anulowano"
                _okno_.ShowDialog()
            End If
        Else
            _okno_.Label1.Text = "Gotowe"
            _okno_.ShowDialog()
        End If
        ' Runs after a save, a cancel or the no-7za case, so the zip never outlives one run in
        ' BACKUP.
        If File.Exists(Application.StartupPath & "\BACKUP\" & pl_nazwa & ".zip") = True Then File.Delete(Application.StartupPath & "\BACKUP\" & pl_nazwa & ".zip")

    End Function

    Function kopia_zbiorow
        If Directory.Exists(Application.StartupPath & "\BACKUP") = True Then
        Else
            Try
                Directory.CreateDirectory(Application.StartupPath & "\BACKUP")
            Catch ex As Exception

            End Try
        End If
        Try
            ' This also removes the outfiles of an earlier run, which the server writes here below.
            For Each X As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.txt", SearchOption.AllDirectories)
                File.Delete(X)
            Next
        Catch ex2 As UnauthorizedAccessException

        End Try
        Try
            For Each X2 As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.zip", SearchOption.AllDirectories)
                File.Delete(X2)
            Next
        Catch ex2 As UnauthorizedAccessException

        End Try
        ' MySQL treats a backslash in a string literal as an escape, so the path is given with
        ' forward slashes.
        Dim folder_kopii As String = Application.StartupPath.Replace("\", "/") & "/BACKUP/"
        Dim pl_nazwa As String
        Dim nazwa_bk() As String = {Mid(Format(Now, "yyyy.MM.dd"), 3, 2), Mid(Format(Now, "yyyy.MM.dd"), 6, 2), Mid(Format(Now, "yyyy.MM.dd"), 9, 2), Mid(Date.Now.ToLongTimeString, 1, 2), Mid(Date.Now.ToLongTimeString, 4, 2), Mid(Date.Now.ToLongTimeString, 7, 2)}
        pl_nazwa = String.Concat(nazwa_bk)
        ' INTO OUTFILE is written by the MySQL server on its own host, here the BACKUP folder of a
        ' server on this computer (config.ini's serwer=127.0.0.1). The statement fails if that
        ' file already exists there.
        sql = "select * from firma  into outfile '" & folder_kopii & "firma.txt';"
        myCommand.CommandText = sql
        ' Each statement runs on its own. If one fails, the exception ends the method, and the
        ' tables listed after it are not exported.
        myCommand.ExecuteScalar()
        sql = "select * from flota  into outfile '" & folder_kopii & "flota.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from kierowcy  into outfile '" & folder_kopii & "kierowcy.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from pojazd1  into outfile '" & folder_kopii & "pojazd1.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from pojazd2  into outfile '" & folder_kopii & "pojazd2.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from prawa  into outfile '" & folder_kopii & "prawa.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from zl  into outfile '" & folder_kopii & "zl.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from zo  into outfile '" & folder_kopii & "zo.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        sql = "select * from zt  into outfile '" & folder_kopii & "zt.txt';"
        myCommand.CommandText = sql
        myCommand.ExecuteScalar()
        Dim di_i As New DirectoryInfo(Application.StartupPath & "\BACKUP")
        Dim lista_plikow As String = ""
        ' The *.txt files are picked up by wildcard, not from the table list, so the cleanup at
        ' 125 is what keeps older or unrelated .txt files out of the zip.
        For Each fi_i As FileInfo In di_i.GetFiles("*.txt")
            lista_plikow = lista_plikow & """" & Application.StartupPath & "\BACKUP\" & fi_i.Name & """ "
        Next
        If IO.File.Exists(Application.StartupPath & "\7za.exe") = True Then
            Shell("cmd /C "" """ & Application.StartupPath & "\7za"" a -y """ & Application.StartupPath & "\backup\" & pl_nazwa & ".zip"" " & lista_plikow & " """, vbHide, True)

            Try
                For Each X2 As String In Directory.GetFiles(Application.StartupPath & "\BACKUP", "*.txt", SearchOption.AllDirectories)
                    File.Delete(X2)
                Next
            Catch ex2 As UnauthorizedAccessException

            End Try
            SaveFileDialog1.Filter = "ZIP (*.zip)|*.zip"
            SaveFileDialog1.FileName = pl_nazwa & ".zip"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If SaveFileDialog1.FileName.Equals("") Then
                Else
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\BACKUP\" & pl_nazwa & ".ZIP", SaveFileDialog1.FileName, True)
                    _okno_.Label1.Text = "Gotowe"
                    _okno_.ShowDialog()
                End If
            Else
                _okno_.Label1.Text = "Anulowano"
                _okno_.ShowDialog()
            End If
        Else
            _okno_.Label1.Text = "Gotowe"
            _okno_.ShowDialog()
        End If
        If File.Exists(Application.StartupPath & "\backup\" & pl_nazwa & ".zip") = True Then File.Delete(Application.StartupPath & "\backup\" & pl_nazwa & ".zip")

    End Function
    ''' <summary>
    ''' Quotes one argument using the Windows command-line parsing rules. Backslashes are copied
    ''' literally unless a quote follows them or they end the string; then they are doubled, and an
    ''' embedded quote gets one extra backslash. For example, a\"b becomes "a\\\"b", C:\dir\ becomes
    ''' "C:\dir\\", and an empty string becomes "".
    ''' </summary>
    Private Function argument_cmd(ByVal s As String) As String
        Dim sb As New StringBuilder("""")
        Dim slashes As Integer = 0
        For Each c As Char In s
            If c = "\"c Then
                slashes += 1
            Else
                If c = """"c Then
                    sb.Append("\"c, slashes * 2 + 1)
                Else
                    sb.Append("\"c, slashes)
                End If
                sb.Append(c)
                slashes = 0
            End If
        Next
        sb.Append("\"c, slashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Walks the text one character at a time and substitutes naco wherever a character equals co.
    ''' Because only single characters are compared, a co longer than one character never matches.
    ''' For example, zamien("a.b", ".", ",") returns "a,b", and empty text returns "".
    ''' </summary>
    Function zamien(ByVal text, ByVal co, ByVal naco)
        Dim nowy_text As String = ""
        For a As Integer = 1 To Len(text)
            If Mid(text, a, 1) = co Then
                nowy_text = nowy_text + naco
            Else
                nowy_text = nowy_text + Mid(text, a, 1)
            End If
        Next
        Return nowy_text
    End Function
End Class
