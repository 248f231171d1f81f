Public Class frmProcess

    Private Sub lJudul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lJudul.Click

    End Sub

    Private Sub frmProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs any queued window messages during Load, before control returns to the code that
        ' shows this form.
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
