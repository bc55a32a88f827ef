''' <summary>
''' Declares the kopiowaniezbiorow class, which holds no code here.
''' </summary>
Public Class kopiowaniezbiorow

End Class
