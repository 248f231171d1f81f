''' <summary>
''' Its body is empty; the form has only its designer layout.
''' </summary>
Public Class frmSinkron

End Class
