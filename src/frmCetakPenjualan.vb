''' <summary>
''' The preview dialog of the sales report; frmCetakPembelian, frmCetakMasuk and frmCetakKeluar are
''' this dialog drawing their own report.
''' </summary>
Public Class frmCetakPenjualan
    Private WithEvents Preview As clsPreview
    Protected Overridable Function Laporan() As clsPreview
        Return CetakLaporJual(Tgl1.Value, Tgl2.Value, cMode.Text, cFilter.Text, "", True)
    End Function
    Sub Tampil()
        ' Disposing the old preview first keeps each rebuild from leaving the previous control
        ' alive; the new one is added to pPreview.
        If Not IsNothing(Preview) Then Preview.Dispose()
        Preview = Laporan()
        pPreview.Controls.Add(Preview)
        With Preview
            .Dock = DockStyle.Fill
        End With
    End Sub
    Private Sub frmCetakPenjualan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller sets Tgl1/Tgl2 before showing the form. Both SelectedIndexChanged handlers
        ' fire here, but Preview is still Nothing, so Tampil below builds the preview once.
        cMode.SelectedIndex = 0
        cFilter.SelectedIndex = 0
        Tampil()
    End Sub
    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        Call Tampil()
    End Sub
    Private Sub cMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cMode.SelectedIndexChanged
        ' "Penggabungan" (index 1) merges per product and ignores the filter, so the picker hides.
        lFilter.Visible = cMode.SelectedIndex <> 1
        cFilter.Visible = cMode.SelectedIndex <> 1
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub
    Private Sub cFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cFilter.SelectedIndexChanged
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub
End Class
