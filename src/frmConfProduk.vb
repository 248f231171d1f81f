''' <summary>
''' Shows the product and sales settings of Konfig in a PropertyGrid. Each change goes through the
''' property's setter, which writes it to tbconfig at once. The product list is not disabled or
''' hidden by this dialog (its owner is frmMain), so on closing the form tells frmProduk to apply
''' the settings again (ShowVendor).
''' </summary>
Public Class frmConfProduk
    Private Sub frmConfProduk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pgKonfig.SelectedObject = Konfig
    End Sub

    Private Sub frmConfProduk_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmProduk.RefreshConfig()
    End Sub
End Class
