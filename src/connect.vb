''' <summary>
''' Connection settings: the [Config] keys of config.ini that glowna.polacz_z_baza reads at the
''' next start. The password is stored XOR-hex with glowna.klucz_szyfrujacy.
''' </summary>
Public Class connect

    Private Sub connect_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.BackColor = Color.FromArgb(CInt(Mid(glowna.kolor1, 1, 3)), CInt(Mid(glowna.kolor1, 5, 3)), CInt(Mid(glowna.kolor1, 9, 3)))
        TextBox1.Text = glowna.config.Read("Config", "login", "")
        TextBox2.Text = glowna.XORDecryption(glowna.klucz_szyfrujacy, glowna.config.Read("Config", "haslo", ""))
        TextBox3.Text = glowna.config.Read("Config", "serwer", "")
        TextBox4.Text = glowna.config.Read("Config", "port", "")
        TextBox5.Text = glowna.config.Read("Config", "baza", "")
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Enter, Tab and Down go to the next field (from the last one they save), Up to the previous
    ''' one, PageDown saves and Escape closes without saving.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown, TextBox3.KeyDown, TextBox4.KeyDown, TextBox5.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If sender Is TextBox5 Then zapisz() Else Me.SelectNextControl(sender, True, True, False, False)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            Me.SelectNextControl(sender, False, True, False, False)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz()
        End If
    End Sub

    Public Function zapisz()
        glowna.config.Save("Config", "login", TextBox1.Text)
        glowna.config.Save("Config", "haslo", glowna.XOREncryption(glowna.klucz_szyfrujacy, TextBox2.Text))
        glowna.config.Save("Config", "serwer", TextBox3.Text)
        glowna.config.Save("Config", "port", TextBox4.Text)
        glowna.config.Save("Config", "baza", TextBox5.Text)
        Me.Close()
    End Function
End Class
