''' <summary>
''' Message box used by the whole program: the caller sets Label1.Text, then ShowDialog. OK, Enter
''' or Escape closes it.
''' </summary>
Public Class _okno_

End Class
