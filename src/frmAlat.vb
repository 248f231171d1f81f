''' <summary>
''' Shows tool pages inside the disp panel. Each side-menu button passes its page form and itself to
''' BukaForm, which hands the form to a clsMove instance and sets the main window's title from the
''' button's caption. Whenever the screen becomes visible, it clicks the barcode button, so that
''' page opens first.
''' </summary>
Public Class frmAlat
    Dim ttl As New clsMove
    Public Sub BukaForm(ByVal f As Form, ByVal s As Control)
        ttl.BukaForm(disp, f)
        ' The title is rebuilt from Tag each time, so captions never pile up. For example, Tag
        ' "Kasir" with "Cetak Stok" gives "Kasir -> Cetak Stok".
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & s.Text
    End Sub

    Private Sub frmAlat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmAlat_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible = True Then
            ' This runs on every show, not only the first, so coming back to this screen resets it
            ' to the barcode page.
            mnCetakBarcode.PerformClick()
            SelectMenu(frmMain.mnAlat)
        End If
    End Sub

    Private Sub mnCetakStok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCetakStok.Click
        BukaForm(frmCetakStok, sender)
    End Sub

    Private Sub mnDaftar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDaftar.Click
        BukaForm(frmCetakDaftar, sender)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BukaForm(frmCetakHarga, sender)
    End Sub

    Private Sub mnCetakBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCetakBarcode.Click
        BukaForm(frmCetakBarcode, sender)
    End Sub
End Class
