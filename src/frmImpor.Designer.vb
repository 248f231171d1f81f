<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpor))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.bBrowse = New System.Windows.Forms.Button()
        Me.cxHeader = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lQty2 = New System.Windows.Forms.Label()
        Me.lQty1 = New System.Windows.Forms.Label()
        Me.cQty2 = New System.Windows.Forms.ComboBox()
        Me.cQty1 = New System.Windows.Forms.ComboBox()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cGrosir2 = New System.Windows.Forms.ComboBox()
        Me.cGrosir1 = New System.Windows.Forms.ComboBox()
        Me.cJual = New System.Windows.Forms.ComboBox()
        Me.cPokok = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cStok = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cKategori = New System.Windows.Forms.ComboBox()
        Me.lVendor = New System.Windows.Forms.Label()
        Me.cVendor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cSupplier = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cNama = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cKode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.cxGanti = New System.Windows.Forms.CheckBox()
        Me.dgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bBrowse
        '
        Me.bBrowse.BackColor = System.Drawing.Color.White
        Me.bBrowse.FlatAppearance.BorderSize = 0
        Me.bBrowse.Image = CType(resources.GetObject("bBrowse.Image"), System.Drawing.Image)
        Me.bBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBrowse.Location = New System.Drawing.Point(3, 4)
        Me.bBrowse.Name = "bBrowse"
        Me.bBrowse.Size = New System.Drawing.Size(89, 31)
        Me.bBrowse.TabIndex = 1
        Me.bBrowse.Text = "Browse"
        Me.bBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBrowse.UseVisualStyleBackColor = False
        '
        'cxHeader
        '
        Me.cxHeader.AutoSize = True
        Me.cxHeader.FlatAppearance.BorderSize = 0
        Me.cxHeader.ForeColor = System.Drawing.Color.White
        Me.cxHeader.Location = New System.Drawing.Point(98, 12)
        Me.cxHeader.Name = "cxHeader"
        Me.cxHeader.Size = New System.Drawing.Size(171, 17)
        Me.cxHeader.TabIndex = 2
        Me.cxHeader.Text = "Baris Pertama Sebagai Header"
        Me.cxHeader.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.cxGanti)
        Me.Panel1.Controls.Add(Me.cxHeader)
        Me.Panel1.Controls.Add(Me.bBrowse)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(786, 37)
        Me.Panel1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lQty2)
        Me.Panel2.Controls.Add(Me.lQty1)
        Me.Panel2.Controls.Add(Me.cQty2)
        Me.Panel2.Controls.Add(Me.cQty1)
        Me.Panel2.Controls.Add(Me.bSimpan)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cGrosir2)
        Me.Panel2.Controls.Add(Me.cGrosir1)
        Me.Panel2.Controls.Add(Me.cJual)
        Me.Panel2.Controls.Add(Me.cPokok)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.cStok)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cKategori)
        Me.Panel2.Controls.Add(Me.lVendor)
        Me.Panel2.Controls.Add(Me.cVendor)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cSupplier)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cNama)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cKode)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(294, 455)
        Me.Panel2.TabIndex = 0
        '
        'lQty2
        '
        Me.lQty2.AutoSize = True
        Me.lQty2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lQty2.Location = New System.Drawing.Point(3, 376)
        Me.lQty2.Name = "lQty2"
        Me.lQty2.Size = New System.Drawing.Size(85, 19)
        Me.lQty2.TabIndex = 49
        Me.lQty2.Text = "Qty Grosir 2"
        '
        'lQty1
        '
        Me.lQty1.AutoSize = True
        Me.lQty1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lQty1.Location = New System.Drawing.Point(3, 345)
        Me.lQty1.Name = "lQty1"
        Me.lQty1.Size = New System.Drawing.Size(85, 19)
        Me.lQty1.TabIndex = 50
        Me.lQty1.Text = "Qty Grosir 1"
        '
        'cQty2
        '
        Me.cQty2.AccessibleDescription = "qty_grosir_2"
        Me.cQty2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cQty2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cQty2.BackColor = System.Drawing.Color.White
        Me.cQty2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cQty2.FormattingEnabled = True
        Me.cQty2.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cQty2.Location = New System.Drawing.Point(114, 373)
        Me.cQty2.Name = "cQty2"
        Me.cQty2.Size = New System.Drawing.Size(177, 25)
        Me.cQty2.TabIndex = 11
        Me.cQty2.Tag = "0"
        '
        'cQty1
        '
        Me.cQty1.AccessibleDescription = "qty_grosir_1"
        Me.cQty1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cQty1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cQty1.BackColor = System.Drawing.Color.White
        Me.cQty1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cQty1.FormattingEnabled = True
        Me.cQty1.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cQty1.Location = New System.Drawing.Point(114, 342)
        Me.cQty1.Name = "cQty1"
        Me.cQty1.Size = New System.Drawing.Size(177, 25)
        Me.cQty1.TabIndex = 10
        Me.cQty1.Tag = "0"
        '
        'bSimpan
        '
        Me.bSimpan.BackColor = System.Drawing.Color.White
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(202, 410)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(89, 31)
        Me.bSimpan.TabIndex = 46
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 314)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 19)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Harga Grosir 2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 19)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Harga Grosir 1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 19)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Harga Jual"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 19)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Harga Pokok"
        '
        'cGrosir2
        '
        Me.cGrosir2.AccessibleDescription = "harga_grosir_2"
        Me.cGrosir2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cGrosir2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cGrosir2.BackColor = System.Drawing.Color.White
        Me.cGrosir2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cGrosir2.FormattingEnabled = True
        Me.cGrosir2.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cGrosir2.Location = New System.Drawing.Point(114, 311)
        Me.cGrosir2.Name = "cGrosir2"
        Me.cGrosir2.Size = New System.Drawing.Size(177, 25)
        Me.cGrosir2.TabIndex = 9
        Me.cGrosir2.Tag = "0"
        '
        'cGrosir1
        '
        Me.cGrosir1.AccessibleDescription = "harga_grosir_1"
        Me.cGrosir1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cGrosir1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cGrosir1.BackColor = System.Drawing.Color.White
        Me.cGrosir1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cGrosir1.FormattingEnabled = True
        Me.cGrosir1.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cGrosir1.Location = New System.Drawing.Point(114, 280)
        Me.cGrosir1.Name = "cGrosir1"
        Me.cGrosir1.Size = New System.Drawing.Size(177, 25)
        Me.cGrosir1.TabIndex = 8
        Me.cGrosir1.Tag = "0"
        '
        'cJual
        '
        Me.cJual.AccessibleDescription = "harga_jual"
        Me.cJual.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cJual.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cJual.BackColor = System.Drawing.Color.White
        Me.cJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cJual.FormattingEnabled = True
        Me.cJual.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cJual.Location = New System.Drawing.Point(114, 249)
        Me.cJual.Name = "cJual"
        Me.cJual.Size = New System.Drawing.Size(177, 25)
        Me.cJual.TabIndex = 7
        Me.cJual.Tag = "0"
        '
        'cPokok
        '
        Me.cPokok.AccessibleDescription = "harga_pokok"
        Me.cPokok.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cPokok.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cPokok.BackColor = System.Drawing.Color.White
        Me.cPokok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPokok.FormattingEnabled = True
        Me.cPokok.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cPokok.Location = New System.Drawing.Point(114, 218)
        Me.cPokok.Name = "cPokok"
        Me.cPokok.Size = New System.Drawing.Size(177, 25)
        Me.cPokok.TabIndex = 6
        Me.cPokok.Tag = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 19)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Stok"
        '
        'cStok
        '
        Me.cStok.AccessibleDescription = "stok"
        Me.cStok.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cStok.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cStok.BackColor = System.Drawing.Color.White
        Me.cStok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cStok.FormattingEnabled = True
        Me.cStok.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cStok.Location = New System.Drawing.Point(114, 187)
        Me.cStok.Name = "cStok"
        Me.cStok.Size = New System.Drawing.Size(177, 25)
        Me.cStok.TabIndex = 5
        Me.cStok.Tag = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 19)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Kategori"
        '
        'cKategori
        '
        Me.cKategori.AccessibleDescription = "kategori"
        Me.cKategori.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cKategori.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cKategori.BackColor = System.Drawing.Color.White
        Me.cKategori.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKategori.FormattingEnabled = True
        Me.cKategori.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cKategori.Location = New System.Drawing.Point(114, 156)
        Me.cKategori.Name = "cKategori"
        Me.cKategori.Size = New System.Drawing.Size(177, 25)
        Me.cKategori.TabIndex = 4
        Me.cKategori.Tag = "NONE"
        '
        'lVendor
        '
        Me.lVendor.AutoSize = True
        Me.lVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVendor.Location = New System.Drawing.Point(3, 128)
        Me.lVendor.Name = "lVendor"
        Me.lVendor.Size = New System.Drawing.Size(54, 19)
        Me.lVendor.TabIndex = 39
        Me.lVendor.Text = "Vendor"
        '
        'cVendor
        '
        Me.cVendor.AccessibleDescription = "vendor"
        Me.cVendor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cVendor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cVendor.BackColor = System.Drawing.Color.White
        Me.cVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cVendor.FormattingEnabled = True
        Me.cVendor.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cVendor.Location = New System.Drawing.Point(114, 125)
        Me.cVendor.Name = "cVendor"
        Me.cVendor.Size = New System.Drawing.Size(177, 25)
        Me.cVendor.TabIndex = 3
        Me.cVendor.Tag = "NO VENDOR"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 19)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Nama Supplier"
        '
        'cSupplier
        '
        Me.cSupplier.AccessibleDescription = "nama_supplier"
        Me.cSupplier.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cSupplier.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cSupplier.BackColor = System.Drawing.Color.White
        Me.cSupplier.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cSupplier.FormattingEnabled = True
        Me.cSupplier.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cSupplier.Location = New System.Drawing.Point(114, 94)
        Me.cSupplier.Name = "cSupplier"
        Me.cSupplier.Size = New System.Drawing.Size(177, 25)
        Me.cSupplier.TabIndex = 2
        Me.cSupplier.Tag = "SALES"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 19)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Nama Produk"
        '
        'cNama
        '
        Me.cNama.AccessibleDescription = "nama_produk"
        Me.cNama.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cNama.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cNama.BackColor = System.Drawing.Color.White
        Me.cNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNama.FormattingEnabled = True
        Me.cNama.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cNama.Location = New System.Drawing.Point(114, 63)
        Me.cNama.Name = "cNama"
        Me.cNama.Size = New System.Drawing.Size(177, 25)
        Me.cNama.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 19)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Kode Produk"
        '
        'cKode
        '
        Me.cKode.AccessibleDescription = "kode_produk"
        Me.cKode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cKode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cKode.BackColor = System.Drawing.Color.White
        Me.cKode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKode.FormattingEnabled = True
        Me.cKode.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cKode.Location = New System.Drawing.Point(114, 32)
        Me.cKode.Name = "cKode"
        Me.cKode.Size = New System.Drawing.Size(177, 25)
        Me.cKode.TabIndex = 0
        Me.cKode.Tag = "OTOMATIS"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(294, 26)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Sesuaikan Kolom"
        '
        'pb
        '
        Me.pb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb.Location = New System.Drawing.Point(0, 492)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(786, 23)
        Me.pb.TabIndex = 3
        '
        'cxGanti
        '
        Me.cxGanti.AutoSize = True
        Me.cxGanti.FlatAppearance.BorderSize = 0
        Me.cxGanti.ForeColor = System.Drawing.Color.White
        Me.cxGanti.Location = New System.Drawing.Point(294, 12)
        Me.cxGanti.Name = "cxGanti"
        Me.cxGanti.Size = New System.Drawing.Size(106, 17)
        Me.cxGanti.TabIndex = 3
        Me.cxGanti.Text = "Ganti Data Lama"
        Me.cxGanti.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.Location = New System.Drawing.Point(294, 37)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(492, 455)
        Me.dgv.TabIndex = 0
        '
        'frmImpor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 515)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pb)
        Me.Name = "frmImpor"
        Me.Text = "frmImpor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents bBrowse As System.Windows.Forms.Button
    Friend WithEvents cxHeader As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lVendor As System.Windows.Forms.Label
    Friend WithEvents cVendor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cNama As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cKode As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cKategori As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cPokok As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cStok As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cGrosir2 As System.Windows.Forms.ComboBox
    Friend WithEvents cGrosir1 As System.Windows.Forms.ComboBox
    Friend WithEvents cJual As System.Windows.Forms.ComboBox
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents lQty2 As System.Windows.Forms.Label
    Friend WithEvents lQty1 As System.Windows.Forms.Label
    Friend WithEvents cQty2 As System.Windows.Forms.ComboBox
    Friend WithEvents cQty1 As System.Windows.Forms.ComboBox
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents cxGanti As System.Windows.Forms.CheckBox
End Class
