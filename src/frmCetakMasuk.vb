''' <summary>
''' The preview dialog of the stok masuk report: frmCetakPenjualan drawing CetakLaporMasuk.
''' </summary>
Public Class frmCetakMasuk
    Inherits frmCetakPenjualan
    Sub New()
        Text = "Preview Laporan Stok Masuk"
        cFilter.Items(3) = "Nama Supplier"
    End Sub
    Protected Overrides Function Laporan() As clsPreview
        Return CetakLaporMasuk(Tgl1.Value, Tgl2.Value, cMode.Text, cFilter.Text, "", True)
    End Function
End Class
