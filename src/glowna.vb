' Opens the form's MySQL connection from values read from the "Config" section and sets Polish
' utf8 collation on it and on its database. Timers keep the on-screen clock current and, when
' transped.txt exists, run a periodic query on the open connection. The conn, myCommand and sql
' fields are shared by all these methods.
Imports MySql.Data.MySqlClient

Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    Function polacz_z_baza()
        user2 = config.Read("Config", "login", "")
        ' The stored password is XOR-decrypted with klucz_szyfrujacy before it goes into the
        ' connection string.
        pass2 = XORDecryption(klucz_szyfrujacy, config.Read("Config", "haslo", ""))
        serwer = config.Read("Config", "serwer", "")
        port = config.Read("Config", "port", "")
        baza = config.Read("Config", "baza", "")
        ' Allow Zero Datetime lets zero dates be read, and default command timeout gives each
        ' command up to 600 seconds.
        openbase = "server=" & serwer & ";user id=" & user2 & ";port=" & port & ";password=" & pass2 & ";database=" & baza & ";CHARSET=utf8;Allow Zero Datetime=True;allow user variables=True ;default command timeout=600;"

        Try
            conn.ConnectionString = openbase
            conn.Open()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' The error is shown unless the login equals one fixed value; either way a failed Open
            ' leaves conn closed, so the setup block below is skipped.
            If user2 <> "A3dj6bf0HM2Xd4aFQ" Then
                MessageBox.Show("Nie można połączyć z bazą danych. " & ex.Message)
            End If
        Finally
        End Try

        If conn.State <> ConnectionState.Closed Then
            myCommand.Connection = conn 'połączenie z bazą
            sql = "set collation_connection=utf8_polish_ci ;"
            myCommand.CommandText = sql
            myCommand.ExecuteNonQuery()

            ' Backticks are doubled so the name stays one quoted identifier, e.g. a`b becomes
            ' `a``b`.
            sql = "ALTER DATABASE `" & baza.Replace("`", "``") & "` CHARACTER SET utf8 COLLATE utf8_polish_ci ;"
            myCommand.CommandText = sql
            myCommand.ExecuteNonQuery()

            If System.IO.File.Exists("transped.txt") = True Then ' ustawienie dla wielolicencji ze wzgledu na długie operacje
                ' 28800 seconds is eight idle hours before the server drops the session.
                sql = "set wait_timeout=28800 ;"
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()
            End If
        End If

    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label1.Text = DateTime.Now.ToLongTimeString
        ' The dd.MM.yyyy pattern pads day and month to two digits.
        Label2.Text = Format(Now, "dd.MM.yyyy")
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'SELECT, zeby nie przerwało połączenia z powodu wait_timeout
        If System.IO.File.Exists("transped.txt") = True And conn.State <> ConnectionState.Closed Then
            ' The count is discarded. This needs myCommand.Connection, which is set only by a
            ' successful polacz_z_baza, so it runs only on an open connection.
            sql = "select count(*) from zl;"
            myCommand.CommandText = sql
            myCommand.ExecuteNonQuery()
        End If
    End Sub

    Private Sub glowna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
