' Routes keys pressed in status_box. Enter, Tab or Down keep only an empty or "X" status (anything
' else is cleared), then run Button1_Click. PageDown runs it without touching the text. Up moves
' to TextBox58. Escape either drops the current grid row when tryb is "dopisanie" or returns to
' the grid.
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    Private Sub status_box_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles status_box.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' For example, "X" survives, but "A" is emptied before Button1_Click.
            If status_box.Text = "" Or status_box.Text = "X" Then
            Else
                status_box.Text = ""
            End If
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox58.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                ' Re-running the selection handler reloads the fields from the grid row after
                ' Escape.
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

End Class
