''' <summary>
''' Informational form that fills a label with contact text and tints its background from the colour
''' string held on glowna. It closes when the form, Label1 or Label2 is clicked, or when Enter or
''' Escape is pressed. No state is kept, and each close path simply calls Close.
''' </summary>
Public NotInheritable Class o_firmie

    ''' <summary>
    ''' The form background and Label1 both route here, so clicking either one dismisses the form.
    ''' </summary>
    Private Sub o_firmie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click, Label1.Click
        Me.Close()
    End Sub

    Private Sub o_firmie_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Reads kolor1 as three 3-character fields at offsets 1, 5 and 9, implicitly converted to
        ' integers; for example "255,128,000" gives red 255, green 128, blue 0.
        Me.BackColor = Color.FromArgb(Mid(glowna.kolor1, 1, 3), Mid(glowna.kolor1, 5, 3), Mid(glowna.kolor1, 9, 3))
        ' Lines are joined with vbCrLf, and padding spaces set the layout, so column alignment
        ' depends on the label's font.
        Me.Label2.Text = "    BRINONOR     " & vbCrLf & _
                    "00-000 Przykladowo" & vbCrLf & _
                    "   ul. Przykladowa 1                   tel./fax     (0-00) 555-00-00" & vbCrLf & vbCrLf & _
                    "telefony komorkowe:" & vbCrLf & _
                    "serwis komputerow i sieci                   555000001, 555000002, 555000003" & vbCrLf & _
                    "--||-- kas fiskalnych                                 555000004, 555000005, 555000001" & vbCrLf & _
                    "--||-- oprogramowania VAT,FF           555000001, 555000006, 555000007" & vbCrLf & _
                    "        BUCHALTER, PLACE, ZUS      555000005" & vbCrLf & _
                    "--||-- internetowy (www,e-mail)            555000008, 555000002" & vbCrLf & _
                    "KURSY KOMPUTEROWE                 555000009, 555000006" & vbCrLf & vbCrLf & _
                    "e-mail: biuro@serwis-przyklad.example    " & vbCrLf & _
                    "              www.serwis-przyklad.example    " & vbCrLf

    End Sub

    Private Sub o_firmie_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData includes modifiers, so Shift+Enter or Ctrl+Escape does not match and leaves the
        ' form open.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' MouseClick fires only for mouse clicks, so a click on Label2 closes the form.
    ''' </summary>
    Private Sub Label2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseClick
        Me.Close()
    End Sub
End Class
