Imports System.ComponentModel

''' <summary>
''' Holds the wholesale, product and sales settings from tbconfig. Values are loaded once in the
''' constructor, and every setter updates the field and then writes that one column straight back to
''' the database. DisplayName, Description and Category control how each property appears in a
''' PropertyGrid.
''' </summary>
Public Class clsConfig
    Public Enum ModeJual
        Ecer
        Grosir
    End Enum
    Public Sub New()
        Dim row As DataRow
        ' The settings come from the first row of tbconfig. On an empty table ElementAtOrDefault
        ' gives Nothing, and the reads below then have no row to index.
        row = db.GetDatatable("select  * from tbconfig").AsEnumerable().ElementAtOrDefault(0)
        mQtyGrosir1 = row("qty_grosir_1")
        mQtyGrosir2 = row("qty_grosir_2")
        mShowVendor = row("show_vendor")
        mEditHargaJual = row("edit_harga_jual")
        ' The stored number becomes the enum value: 0 is Ecer and 1 is Grosir.
        mDefaultModeJual = row("default_mode_jual")
        mGrosirQty = row("grosir_qty")
        mPasswordEditProduk = row("password_edit_produk")
    End Sub
    ''' <summary>
    ''' Column and value are spliced into the statement as text. With no WHERE clause, every row of
    ''' tbconfig receives the value.
    ''' </summary>
    Private Sub Update(ByVal Kolom As String, ByVal Value As String)
        db.Execute("update tbconfig set `" & Kolom & "` ='" & Value & "'", True, True, True)
    End Sub
    Dim mQtyGrosir1 As Integer
    <DisplayName("Qty Grosir 1")>
    <Description("Default kuantiti/ jumlah minimal pembelian untuk mendapatkan harga grosir 1.")>
    <Category("Grosir")> Public Property QtyGrosir1 As Integer
        Get
            Return mQtyGrosir1
        End Get
        Set(ByVal value As Integer)
            mQtyGrosir1 = value
            ' The Integer converts implicitly to the String parameter, so 12 is written as '12'.
            Update("qty_grosir_1", value)
        End Set
    End Property
    Dim mQtyGrosir2 As Integer
    <Category("Grosir")>
    <DisplayName("Qty Grosir 2")>
    <Description("Default kuantiti/ jumlah minimal pembelian untuk mendapatkan harga grosir 2.")>
    Public Property QtyGrosir2 As Integer
        Get
            Return mQtyGrosir2
        End Get
        Set(ByVal value As Integer)
            mQtyGrosir2 = value
            Update("qty_grosir_2", value)
        End Set
    End Property
    Dim mShowVendor As Boolean
    <Category("Produk")>
    <DisplayName("Show Vendor")>
    <Description("Menampilkan vendor pada data produk.")>
    Public Property ShowVendor As Boolean
        Get
            Return mShowVendor
        End Get
        Set(ByVal value As Boolean)
            mShowVendor = value
            ' CInt(True) is -1 in VB, so True is stored as '-1' and False as '0'.
            Update("show_vendor", CInt(value))
        End Set
    End Property
    Dim mEditHargaJual As Boolean
    <Category("Penjualan")>
    <DisplayName("Edit Harga Jual")>
    <Description("Ijinkan edit harga jual secara manual saat transaksi penjualan.")>
    Public Property EditHargaJual As Boolean
        Get
            Return mEditHargaJual
        End Get
        Set(ByVal value As Boolean)
            mEditHargaJual = value
            ' The column name's casing differs from the one read in the constructor. MySQL column
            ' names are case-insensitive, so both refer to edit_harga_jual.
            Update("Edit_Harga_Jual", CInt(value))
        End Set
    End Property
    Dim mDefaultModeJual As ModeJual
    <DisplayName("Default Mode Jual")>
    <Category("Penjualan")>
    <Description("Pilih mode ecer / grosir untuk dijadikan sebagai transaksi penjualan utama ")>
    Public Property DefaultModeJual As ModeJual
        Get
            Return mDefaultModeJual
        End Get
        Set(ByVal value As ModeJual)
            mDefaultModeJual = value
            ' The enum is written as its numeric value, so Grosir is stored as '1'. The
            ' constructor reads it back into the same value.
            Update("default_mode_jual", value)
        End Set
    End Property
    Dim mGrosirQty As Boolean
    <Description("Otomatis harga berubah mengikuti jumlah (qty) minimal grosir saat penjualan dalam mode grosir.")>
    <DisplayName("Otomatis Grosir")> <Category("Penjualan")> Public Property GrosirQty As Boolean
        Get
            Return mGrosirQty
        End Get
        Set(ByVal value As Boolean)
            mGrosirQty = value
            Update("grosir_qty", CInt(value))
        End Set
    End Property
    Dim mPasswordEditProduk As Boolean
    <DisplayName("Password Edit Produk")>
    <Category("Produk")>
    <Description("Mengaktifkan atau menonaktifkan fitur verifikasi password saat menghapus atau mengedit produk.")>
    Public Property PasswordEditProduk As Boolean
        Get
            Return mPasswordEditProduk
        End Get
        Set(ByVal value As Boolean)
            mPasswordEditProduk = value
            Update("Password_Edit_Produk", CInt(value))
        End Set
    End Property

End Class
