''' <summary>
''' Yes/no question: the caller sets tn (the default answer, "N" or "T") and Label1.Text, then
''' ShowDialog, and reads taknie ("T" is yes). T or Tak answers yes, N, Nie or Escape no, and Enter
''' takes the default.
''' </summary>
Public Class _oknotn_
    Public tn As String = "N"
    Public taknie As String = "N"

    Private Sub _oknotn__Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        taknie = tn
        If tn = "T" Then Button1.Focus() Else Button2.Focus()
    End Sub

    Private Sub odpowiedz(ByVal odp As String)
        taknie = odp
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        odpowiedz("T")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        odpowiedz("N")
    End Sub

    Private Sub _oknotn__KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.T Then odpowiedz("T")
        If e.KeyData = Keys.N Or e.KeyData = Keys.Escape Then odpowiedz("N")
        If e.KeyData = Keys.Enter Then odpowiedz(tn)
    End Sub
End Class
