' Keeps TextBox35 to a comma-decimal number with at most two decimal places. It toggles the "X"
' mark in column 5 of the current DataGridView1 row and saves that mark to table zl through the
' shared glowna command. It can also open two dialogs.
Partial Public Class Form1_stara
    Inherits System.Windows.Forms.Form

    Private Sub TextBox35_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox35.KeyUp

        Dim przecinki As Short = 0
        Dim poz_przecinka As Short = 0
        Dim nr = 0
        With TextBox35
            For nr = 1 To Len(.Text)
                ' Digits, commas and Chr(160) are accepted; any other character cuts the text at
                ' that point.
                If IsNumeric(Mid(.Text, nr, 1)) Or _
                Mid(.Text, nr, 1) = "," Or _
                Mid(.Text, nr, 1) = Chr(160) Then

                    ' A leading comma gets a zero in front, so ",5" becomes "0,5".
                    If (Mid(.Text, 1, 1) = ",") Then .Text = "0" & .Text : .SelectionStart = .Text.Length()
                    If Mid(.Text, nr, 1) = "," Then przecinki = przecinki + 1 : poz_przecinka = nr
                    ' A second comma is dropped with everything after it, so "1,2," becomes "1,2".
                    If (przecinki = 2) Then przecinki = 1 : .Text = Mid(.Text, 1, nr - 1) : .SelectionStart = .Text.Length()
                    ' Keeps two digits after the comma: "3,456" has its comma at 2 and length 5 >
                    ' 4, so it becomes "3,45".
                    If (nr = Len(.Text) And Len(.Text) > (poz_przecinka + 2) And poz_przecinka > 0) Then .Text = Mid(.Text, 1, nr - 1) : .SelectionStart = .Text.Length()
                Else
                    If (nr = 1) Then
                        .Text = ""
                    Else
                        .Text = Mid(.Text, 1, nr - 1)
                        .SelectionStart = .Text.Length()
                    End If
                End If

            Next
        End With
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If (DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = "X") Then
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = ""
        Else
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = "X"
        End If
        ' Writes the new mark to the single zl row whose rd and nrd match TextBox1 and TextBox2.
        glowna.sql = "update zl " & _
                        "set x=@x" & _
                        " where rd=@rd and nrd=@nrd  limit 1; "

        glowna.myCommand.CommandText = glowna.sql
        ' myCommand is shared through glowna, so earlier parameters are cleared before adding
        ' these.
        glowna.myCommand.Parameters.Clear()
        glowna.myCommand.Parameters.AddWithValue("@x", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value)
        glowna.myCommand.Parameters.AddWithValue("@rd", TextBox1.Text)
        glowna.myCommand.Parameters.AddWithValue("@nrd", TextBox2.Text)
        glowna.myCommand.ExecuteScalar()
        glowna.myCommand.Parameters.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        edycja_firmy.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        connect.ShowDialog()
    End Sub
End Class
