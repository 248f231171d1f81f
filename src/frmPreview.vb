''' <summary>
''' Code side of the empty, maximized print-preview window.
''' </summary>
Public Class frmPreview

End Class
