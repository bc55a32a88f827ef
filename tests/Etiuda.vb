Imports MySql.Data.MySqlClient
Imports WindowsApplication1

''' <summary>
''' The program under test, started as a user starts it, against the MariaDB that the README's
''' test command starts (port ETIUDA_TEST_PORT, database ETIUDA_TEST_DB).
''' </summary>
Public Module Etiuda
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("ETIUDA_TEST_PORT"), "3308")
    Public ReadOnly Baza As String = If(Environment.GetEnvironmentVariable("ETIUDA_TEST_DB"), "firma_test")
    ''' <summary>Beside the program: under the test host, Application.StartupPath is the host's folder.</summary>
    Public ReadOnly Katalog As String = Application.StartupPath
    ''' <summary>The folder of the built program and its data files.</summary>
    Public ReadOnly Wyjscie As String = AppDomain.CurrentDomain.BaseDirectory

    Friend ReadOnly Property Forms As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Glowna As glowna
        Get
            Return Forms.glowna
        End Get
    End Property

    ''' <summary>config.ini beside the program, as glowna_Shown writes it, with the test server's port and database.</summary>
    Public Sub Konfiguracja(Optional ByVal port_bazy As String = Nothing)
        IO.File.WriteAllText(IO.Path.Combine(Katalog, "config.ini"), "[Config]" & vbCrLf & "login=root" & vbCrLf &
            "haslo=" & New glowna().XOREncryption("A02C8X61D1", "DB_PASSWORD") & vbCrLf & "serwer=127.0.0.1" & vbCrLf &
            "port=" & If(port_bazy, Port) & vbCrLf & "baza=" & Baza & vbCrLf)
    End Sub

    Public Sub NowaBaza()
        Using c As New MySqlConnection("server=127.0.0.1;port=" & Port & ";user id=root;password=DB_PASSWORD")
            c.Open()
            Call New MySqlCommand("drop database if exists `" & Baza & "`; create database `" & Baza & "`;", c).ExecuteNonQuery()
        End Using
    End Sub

    Public Function Sql(ByVal tekst As String, ParamArray wartosci() As Object) As Object
        Using c As New MySqlConnection("server=127.0.0.1;port=" & Port & ";user id=root;password=DB_PASSWORD;database=" & Baza & ";Allow Zero Datetime=True;CHARSET=utf8")
            c.Open()
            Dim k As New MySqlCommand(tekst, c)
            For i As Integer = 0 To wartosci.Length - 1
                k.Parameters.AddWithValue("@p" & i, wartosci(i))
            Next
            Return k.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Starts the main window on the UI thread (call it inside Ui.Run): the trial message is
    ''' closed and operator 1 logs in with Enter. With nowa, the database starts empty.
    ''' </summary>
    Public Sub Start(Optional ByVal nowa As Boolean = True, Optional ByVal logowanie As Action(Of loginn) = Nothing, Optional ByVal konfig As Boolean = True)
        ' Every default form instance starts anew, as in a new process; glowna goes last, as the
        ' others may still query through its connection while they are disposed.
        For Each forma In Forms.GetType().GetProperties().OrderBy(Function(p) p.Name = "glowna")
            forma.SetValue(Forms, Nothing)
        Next
        If nowa Then NowaBaza()
        If konfig Then Konfiguracja()
        For Each plik In {"kody_krajow.txt", "kody_pocztowe.txt"}
            IO.File.Copy(IO.Path.Combine(Wyjscie, plik), IO.Path.Combine(Katalog, plik), True)
        Next
        Ui.Zamknij()
        Ui.Dialog(If(logowanie, Sub(f As loginn) Ui.Key(f.ComboBox1, Keys.Enter)))
        Glowna.Show()
    End Sub

    ''' <summary>
    ''' The program as its own process (mono WindowsApplication1.exe beside the tests), for what
    ''' reads the command line or ends the process.
    ''' </summary>
    Public Function Proces(ByVal argumenty As String) As Process
        IO.File.Copy(IO.Path.Combine(Katalog, "config.ini"), IO.Path.Combine(Wyjscie, "config.ini"), True)
        Return Process.Start(New ProcessStartInfo("mono", "WindowsApplication1.exe " & argumenty) With {.WorkingDirectory = Wyjscie, .UseShellExecute = False})
    End Function

    ''' <summary>Waits for a window titled tytul, gives it the focus and presses klawisz (xdotool).</summary>
    Public Sub Klawisz(ByVal tytul As String, ByVal klawisz As String)
        Dim x = Process.Start(New ProcessStartInfo("bash", "-c ""timeout 60 xdotool search --sync --onlyvisible --name '^" & tytul & "' windowfocus %1 && sleep 0.5 && xdotool key " & klawisz & """") With {.UseShellExecute = False})
        x.WaitForExit()
        Assert.Equal(0, x.ExitCode)
        Threading.Thread.Sleep(1000)
    End Sub
End Module
