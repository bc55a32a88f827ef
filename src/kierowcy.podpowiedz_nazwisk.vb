' Keeps TextBox44 in overwrite mode once it is full and hands its key-up events to
' glowna.txtbox_date. sprawdz_nazwiska fills ComboBox61 with up to ten surnames from kierowcy that
' start with the typed text, using the command and reader shared through glowna.
Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    Private Sub TextBox44_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox44.KeyPress
        ' When the box is full and nothing is selected, selecting the next character lets the
        ' typed key replace it rather than being refused.
        If TextBox44.Text.Length = TextBox44.MaxLength And TextBox44.SelectedText = "" Then
            TextBox44.SelectionLength = 1
        End If

    End Sub

    Private Sub TextBox44_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox44.KeyUp
        Call glowna.txtbox_date(TextBox44, e)
    End Sub


    Public Function sprawdz_nazwiska()
        ' The list is cleared first, so empty text leaves it empty rather than stale.
        ComboBox61.Items.Clear()
        If Len(ComboBox61.Text) > 0 Then
            glowna.sql = "select nazwisko from kierowcy where nazwisko like @nazwisko order by nazwisko limit 10;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            ' The text is prefixed-matched: typing "Kow" sends "Kow%", which matches every surname
            ' beginning with Kow.
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text) + "%")
            glowna.myReader = glowna.myCommand.ExecuteReader()
            While glowna.myReader.Read
                ComboBox61.Items.Add(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko"))))
            End While
            ' The reader on the shared command must be closed before any other caller runs that
            ' command again.
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        End If
    End Function

End Class
