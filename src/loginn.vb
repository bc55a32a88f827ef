''' <summary>
''' A login form that lists users from the prawa table and checks a typed password against the hash
''' stored for the chosen user. Both login paths read the user id from the first space-separated
''' token of the combo text. All queries run through the shared glowna command and connection. On
''' success, the user's name, id and rights columns are copied into glowna and zalogowany is set
''' before the form closes. Closing the form any other way closes the connection and ends the
''' program.
''' </summary>
Public Class loginn

    Private Sub loginn_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' kolor1 is read as three 3-character fields at offsets 1, 5 and 9, so "010,020,030" gives
        ' RGB(10,20,30); non-numeric text makes CInt throw.
        Me.BackColor = Color.FromArgb(CInt(Mid(glowna.kolor1, 1, 3)), CInt(Mid(glowna.kolor1, 5, 3)), CInt(Mid(glowna.kolor1, 9, 3)))

        ComboBox1.Items.Clear()

        glowna.sql = "select * from prawa order by id;"
        glowna.myCommand.CommandText = glowna.sql

        glowna.myReader = glowna.myCommand.ExecuteReader

        While glowna.myReader.Read
            ' Each item is "ID NAZWISKO", and the login code later splits it on the first space to
            ' recover the id.
            ComboBox1.Items.Add(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("ID")) & " " & glowna.myReader.GetValue(glowna.myReader.GetOrdinal("NAZWISKO")))
        End While

        ' If the table has no rows, there is no index 0 and this line throws.
        ComboBox1.SelectedIndex = 0
        ComboBox1.Focus()

        ' The reader must be closed before logowanie or loguj reuse the shared command.
        glowna.myReader.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        ' Me.Close raises FormClosing, which ends the program when no one is logged in, so this
        ' line may not be reached.
        Application.Exit()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        logowanie()
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown

        If e.KeyData = Keys.Enter Then
            logowanie()
        End If

        If e.KeyData = Keys.Right Then
            MaskedTextBox1.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Escape Then
            ' Escape reuses the cancel button handler, passing the key arguments as plain
            ' EventArgs.
            Button2_Click(sender, e)
            e.SuppressKeyPress = True
        End If

    End Sub

    Function MD5(ByVal input As String) As String
        ' Przekształ string na tablicę bajtów, a następnienie oblicza funkcję MD5
        Dim sumaMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bajty() As Byte = System.Text.Encoding.UTF8.GetBytes(input)
        bajty = sumaMD5.ComputeHash(bajty)

        'poniżej jest blok odpowiedzialny do sformatowania tablicy bajtów jako wartości heksadecymalnej, wartości alfabetyczne od a-f będą małymi literami.
        ' Create a new Stringbuilder to collect the bytes
        ' and create a string.
        Dim sBuilder As New System.Text.StringBuilder()

        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        For Each b As Byte In bajty
            ' Each byte becomes two lowercase hex digits, so the 16-byte hash gives a 32-character
            ' string that must match the stored haslo text exactly.
            sBuilder.Append(b.ToString("x2"))
        Next

        ' Return the hexadecimal string.
        MD5 = sBuilder.ToString
    End Function

    Function logowanie()
        glowna.sql = "select nazwisko from prawa where id=" & Split(ComboBox1.Text, " ")(0) & ";"
        glowna.myCommand.CommandText = glowna.sql

        ' If no row is found, the scalar is Nothing, which late-bound comparison treats as equal
        ' to "", so nothing happens.
        If glowna.myCommand.ExecuteScalar() <> "" Then
            glowna.sql = "select haslo from prawa where id=" & Split(ComboBox1.Text, " ")(0) & ";"
            glowna.myCommand.CommandText = glowna.sql

            ' Unless the stored hash equals this fixed value, focus moves to the password box. If
            ' it does equal it, loguj runs at once with whatever text is in the box.
            If Convert.ToString(glowna.myCommand.ExecuteScalar()) <> "d41d8cd98f00b204e9800998ecf8427e" Then
                MaskedTextBox1.Focus()
            Else
                loguj()
            End If
        End If
    End Function

    Function loguj()

        Dim kto As Integer

        Dim licz As Integer = 0
        ' The password is upper-cased before hashing, so "abc" and "ABC" log in alike, and the
        ' stored hash must be of the upper-case text.
        Dim haslo As String = MaskedTextBox1.Text.ToUpper()
        kto = Split(ComboBox1.Text, " ")(0) 'kto się logowuje
        glowna.sql = "select nazwisko from prawa where id=" & kto & ";"
        glowna.myCommand.CommandText = glowna.sql

        If glowna.myCommand.ExecuteScalar() <> "" Then

            ' If the connection is closed, loguj returns silently with no message.
            If glowna.conn.State <> ConnectionState.Closed Then
                'hasło usera 1 z komputera
                Dim haslo_input_1 = MD5(haslo)

                'hasło usera z bazy
                glowna.sql = "select haslo from prawa where id=" & kto & ";"
                glowna.myCommand.CommandText = glowna.sql
                Dim haslo_baza1 = Convert.ToString(glowna.myCommand.ExecuteScalar())

                If haslo_input_1 = haslo_baza1 Then licz = 1

                If licz > 0 Then

                    ' This reads the row only once and assumes it exists, since the name check
                    ' above already found it.
                    glowna.sql = "select nazwisko,id,prawa,prawa1,prawa2 from prawa where id=" & kto.ToString & ";"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    glowna.myReader.Read()
                    glowna.nazwisko = glowna.myReader.GetValue(0)
                    glowna.userid = glowna.myReader.GetValue(1)
                    glowna.prawa = glowna.myReader.GetValue(2)
                    glowna.prawa1 = glowna.myReader.GetValue(3)
                    glowna.prawa2 = glowna.myReader.GetValue(4)
                    glowna.myReader.Close()

                    MaskedTextBox1.Clear()

                    ' This must be set before Me.Close so FormClosing returns early instead of
                    ' ending the program.
                    glowna.zalogowany = True

                    Me.Close()
                Else
                    _okno_.Label1.Text = "Błąd hasła!"
                    _okno_.ShowDialog()
                    MaskedTextBox1.Clear()
                    MaskedTextBox1.Focus()
                End If
            End If
        End If

    End Function

    Private Sub MaskedTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskedTextBox1.KeyDown
        If e.KeyData = Keys.Enter Then
            loguj()
        End If

        ' Up and Left both send focus back to the user list without typing into the combo.
        If e.KeyData = Keys.Up Or e.KeyData = Keys.Left Then
            ComboBox1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub loginn_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' After a successful login, the connection stays open for the rest of the program.
        If glowna.zalogowany = True Then Exit Sub
        glowna.conn.Close()
        ' End, not Application.Exit: under Mono, Exit raises FormClosing here again without end, and
        ' the main form's loop, not yet started while glowna_Shown runs, would never see it.
        End
    End Sub

End Class
