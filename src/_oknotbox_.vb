''' <summary>
''' Message with a typed answer: the caller sets Label1.Text, then ShowDialog, and reads
''' TextBox1.Text. Enter or OK keeps the text; Escape leaves it empty.
''' </summary>
Public Class _oknotbox_

    Private Sub _oknotbox__Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Clear()
        TextBox1.Focus()
    End Sub

    Private Sub _oknotbox__KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            TextBox1.Clear()
            Me.Close()
        End If
    End Sub
End Class
