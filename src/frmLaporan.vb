Public Class frmLaporan
    ''' <summary>
    ''' Shared by all four menu handlers, each giving it the disp panel and a report form.
    ''' </summary>
    Public ttl As New clsMove
    Private Sub frmPengaturan_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub frmPengaturan_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires on hiding, so the sales report opens only when the screen
        ' becomes visible.
        If Me.Visible Then
            ' Runs the mnJual Click handler below, so the title updates as on a real click.
            mnJual.PerformClick()
            SelectMenu(frmMain.mnLaporan)
        End If
    End Sub

    Private Sub mnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnJual.Click
        ttl.BukaForm(disp, frmLaporJual)
        ' Rebuilt from judul.Tag each click, so titles don't stack: a Tag of "Laporan" gives
        ' "Laporan -> Laporan Penjualan".
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub mnBeli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBeli.Click
        ttl.BukaForm(disp, frmLaporBeli)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub frmLaporan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub mnMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMasuk.Click
        ttl.BukaForm(disp, frmLaporMasuk)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub mnKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnKeluar.Click
        ttl.BukaForm(disp, frmLaporKeluar)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
End Class
