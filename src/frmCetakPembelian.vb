''' <summary>
''' The preview dialog of the pembelian report: frmCetakPenjualan drawing CetakLaporBeli.
''' </summary>
Public Class frmCetakPembelian
    Inherits frmCetakPenjualan
    Sub New()
        Text = "Preview Laporan Pembelian"
        cFilter.Items(3) = "Nama Supplier"
    End Sub
    Protected Overrides Function Laporan() As clsPreview
        Return CetakLaporBeli(Tgl1.Value, Tgl2.Value, cMode.Text, cFilter.Text, "", True)
    End Function
End Class
