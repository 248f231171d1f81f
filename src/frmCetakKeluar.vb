''' <summary>
''' The preview dialog of the stok keluar report: frmCetakPenjualan drawing CetakLaporKeluar.
''' </summary>
Public Class frmCetakKeluar
    Inherits frmCetakPenjualan
    Sub New()
        Text = "Preview Laporan Stok Keluar"
    End Sub
    Protected Overrides Function Laporan() As clsPreview
        Return CetakLaporKeluar(Tgl1.Value, Tgl2.Value, cMode.Text, cFilter.Text, "", True)
    End Function
End Class
