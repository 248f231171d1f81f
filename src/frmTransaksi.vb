Public Class frmTransaksi
    ''' <summary>
    ''' One instance is shared by every menu handler below to place the chosen screen inside disp.
    ''' </summary>
    Dim ttl As New clsMove
    Private Sub frmMaster_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, so only the shown case resets to
        ' sales; PerformClick runs mnJual_Click, which opens the sales screen and sets the title,
        ' before the main window's transaksi menu is selected.
        If Me.Visible = True Then
            mnJual.PerformClick()
            SelectMenu(frmMain.mnTransaksi)
        End If
    End Sub
    Private Sub mnJual_Click(sender As System.Object, e As System.EventArgs) Handles mnJual.Click
        SelectMenu(mnJual)
        ttl.BukaForm(disp, frmPenjualan)
        ' Built from Tag each time rather than from the current text, so repeated clicks don't
        ' stack suffixes; a Tag of "Kasir" gives "Kasir -> Penjualan".
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
    Private Sub frmTransaksi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub mnBeli_Click(sender As System.Object, e As System.EventArgs) Handles mnBeli.Click
        ttl.BukaForm(disp, frmPembelian)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
    Private Sub mnMasuk_Click(sender As System.Object, e As System.EventArgs) Handles mnMasuk.Click
        ttl.BukaForm(disp, frmMasuk)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub mnKeluar_Click(sender As System.Object, e As System.EventArgs) Handles mnKeluar.Click
        ttl.BukaForm(disp, frmKeluar)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub disp_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles disp.Paint

    End Sub
End Class
