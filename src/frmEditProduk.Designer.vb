<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditProduk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditProduk))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pTop = New System.Windows.Forms.Panel()
        Me.tQty2 = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tQty1 = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tGrosir2 = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tGrosir1 = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lGrosir = New System.Windows.Forms.Label()
        Me.tQty = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.lVendor = New System.Windows.Forms.Label()
        Me.bVendor = New System.Windows.Forms.Button()
        Me.cVendor = New System.Windows.Forms.ComboBox()
        Me.cSN = New System.Windows.Forms.CheckBox()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.tStok = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tJual = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.bSupplier = New System.Windows.Forms.Button()
        Me.tPokok = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.bKategori = New System.Windows.Forms.Button()
        Me.cSupplier = New System.Windows.Forms.ComboBox()
        Me.cKategori = New System.Windows.Forms.ComboBox()
        Me.lPokok = New System.Windows.Forms.Label()
        Me.lStok = New System.Windows.Forms.Label()
        Me.lJual = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.tKode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnSide = New System.Windows.Forms.Panel()
        Me.DGVSN = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.bSN = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tSN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pTop.SuspendLayout()
        Me.pnSide.SuspendLayout()
        CType(Me.DGVSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pTop
        '
        Me.pTop.BackColor = System.Drawing.Color.Transparent
        Me.pTop.Controls.Add(Me.tQty2)
        Me.pTop.Controls.Add(Me.tQty1)
        Me.pTop.Controls.Add(Me.tGrosir2)
        Me.pTop.Controls.Add(Me.Label14)
        Me.pTop.Controls.Add(Me.tGrosir1)
        Me.pTop.Controls.Add(Me.Label8)
        Me.pTop.Controls.Add(Me.lGrosir)
        Me.pTop.Controls.Add(Me.tQty)
        Me.pTop.Controls.Add(Me.lVendor)
        Me.pTop.Controls.Add(Me.bVendor)
        Me.pTop.Controls.Add(Me.cVendor)
        Me.pTop.Controls.Add(Me.cSN)
        Me.pTop.Controls.Add(Me.bBatal)
        Me.pTop.Controls.Add(Me.bSimpan)
        Me.pTop.Controls.Add(Me.tStok)
        Me.pTop.Controls.Add(Me.Label4)
        Me.pTop.Controls.Add(Me.tJual)
        Me.pTop.Controls.Add(Me.bSupplier)
        Me.pTop.Controls.Add(Me.tPokok)
        Me.pTop.Controls.Add(Me.Label5)
        Me.pTop.Controls.Add(Me.bKategori)
        Me.pTop.Controls.Add(Me.cSupplier)
        Me.pTop.Controls.Add(Me.cKategori)
        Me.pTop.Controls.Add(Me.lPokok)
        Me.pTop.Controls.Add(Me.lStok)
        Me.pTop.Controls.Add(Me.lJual)
        Me.pTop.Controls.Add(Me.Label1)
        Me.pTop.Controls.Add(Me.tNama)
        Me.pTop.Controls.Add(Me.tKode)
        Me.pTop.Controls.Add(Me.Label2)
        Me.pTop.Dock = System.Windows.Forms.DockStyle.Left
        Me.pTop.Location = New System.Drawing.Point(0, 0)
        Me.pTop.Name = "pTop"
        Me.pTop.Size = New System.Drawing.Size(405, 377)
        Me.pTop.TabIndex = 10
        '
        'tQty2
        '
        Me.tQty2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tQty2.Location = New System.Drawing.Point(333, 305)
        Me.tQty2.Name = "tQty2"
        Me.tQty2.Size = New System.Drawing.Size(60, 25)
        Me.tQty2.TabIndex = 85
        Me.tQty2.Text = "0"
        Me.tQty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tQty1
        '
        Me.tQty1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tQty1.Location = New System.Drawing.Point(333, 274)
        Me.tQty1.Name = "tQty1"
        Me.tQty1.Size = New System.Drawing.Size(60, 25)
        Me.tQty1.TabIndex = 84
        Me.tQty1.Text = "0"
        Me.tQty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tGrosir2
        '
        Me.tGrosir2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tGrosir2.Location = New System.Drawing.Point(122, 305)
        Me.tGrosir2.Name = "tGrosir2"
        Me.tGrosir2.Size = New System.Drawing.Size(202, 25)
        Me.tGrosir2.TabIndex = 76
        Me.tGrosir2.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 19)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Harga Grosir 2"
        '
        'tGrosir1
        '
        Me.tGrosir1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tGrosir1.Location = New System.Drawing.Point(122, 274)
        Me.tGrosir1.Name = "tGrosir1"
        Me.tGrosir1.Size = New System.Drawing.Size(202, 25)
        Me.tGrosir1.TabIndex = 75
        Me.tGrosir1.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 277)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 19)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Harga Grosir 1"
        '
        'lGrosir
        '
        Me.lGrosir.AutoSize = True
        Me.lGrosir.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lGrosir.Location = New System.Drawing.Point(329, 212)
        Me.lGrosir.Name = "lGrosir"
        Me.lGrosir.Size = New System.Drawing.Size(73, 19)
        Me.lGrosir.TabIndex = 93
        Me.lGrosir.Text = "Qty Grosir"
        '
        'tQty
        '
        Me.tQty.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tQty.Location = New System.Drawing.Point(334, 243)
        Me.tQty.Name = "tQty"
        Me.tQty.ReadOnly = True
        Me.tQty.Size = New System.Drawing.Size(60, 25)
        Me.tQty.TabIndex = 83
        Me.tQty.Text = "1"
        Me.tQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lVendor
        '
        Me.lVendor.AutoSize = True
        Me.lVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVendor.Location = New System.Drawing.Point(3, 99)
        Me.lVendor.Name = "lVendor"
        Me.lVendor.Size = New System.Drawing.Size(54, 19)
        Me.lVendor.TabIndex = 92
        Me.lVendor.Text = "Vendor"
        '
        'bVendor
        '
        Me.bVendor.FlatAppearance.BorderSize = 0
        Me.bVendor.Image = CType(resources.GetObject("bVendor.Image"), System.Drawing.Image)
        Me.bVendor.Location = New System.Drawing.Point(364, 95)
        Me.bVendor.Name = "bVendor"
        Me.bVendor.Size = New System.Drawing.Size(31, 27)
        Me.bVendor.TabIndex = 80
        Me.bVendor.UseVisualStyleBackColor = True
        '
        'cVendor
        '
        Me.cVendor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cVendor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cVendor.BackColor = System.Drawing.Color.White
        Me.cVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cVendor.FormattingEnabled = True
        Me.cVendor.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cVendor.Location = New System.Drawing.Point(123, 96)
        Me.cVendor.Name = "cVendor"
        Me.cVendor.Size = New System.Drawing.Size(235, 25)
        Me.cVendor.TabIndex = 68
        '
        'cSN
        '
        Me.cSN.AutoSize = True
        Me.cSN.Checked = True
        Me.cSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cSN.Location = New System.Drawing.Point(124, 158)
        Me.cSN.Name = "cSN"
        Me.cSN.Size = New System.Drawing.Size(92, 17)
        Me.cSN.TabIndex = 91
        Me.cSN.Text = "Serial Number"
        Me.cSN.UseVisualStyleBackColor = True
        '
        'bBatal
        '
        Me.bBatal.FlatAppearance.BorderSize = 0
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Image = CType(resources.GetObject("bBatal.Image"), System.Drawing.Image)
        Me.bBatal.Location = New System.Drawing.Point(225, 336)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(84, 32)
        Me.bBatal.TabIndex = 81
        Me.bBatal.Text = "Batal"
        Me.bBatal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.Location = New System.Drawing.Point(315, 336)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(84, 32)
        Me.bSimpan.TabIndex = 77
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'tStok
        '
        Me.tStok.Enabled = False
        Me.tStok.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tStok.Location = New System.Drawing.Point(124, 179)
        Me.tStok.Name = "tStok"
        Me.tStok.Size = New System.Drawing.Size(272, 25)
        Me.tStok.TabIndex = 72
        Me.tStok.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 19)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Nama Supplier"
        '
        'tJual
        '
        Me.tJual.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tJual.Location = New System.Drawing.Point(123, 243)
        Me.tJual.Name = "tJual"
        Me.tJual.Size = New System.Drawing.Size(202, 25)
        Me.tJual.TabIndex = 74
        Me.tJual.Text = "0"
        '
        'bSupplier
        '
        Me.bSupplier.FlatAppearance.BorderSize = 0
        Me.bSupplier.Image = CType(resources.GetObject("bSupplier.Image"), System.Drawing.Image)
        Me.bSupplier.Location = New System.Drawing.Point(364, 64)
        Me.bSupplier.Name = "bSupplier"
        Me.bSupplier.Size = New System.Drawing.Size(31, 27)
        Me.bSupplier.TabIndex = 79
        Me.bSupplier.UseVisualStyleBackColor = True
        '
        'tPokok
        '
        Me.tPokok.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPokok.Location = New System.Drawing.Point(123, 212)
        Me.tPokok.Name = "tPokok"
        Me.tPokok.Size = New System.Drawing.Size(202, 25)
        Me.tPokok.TabIndex = 73
        Me.tPokok.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 19)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Kategori"
        '
        'bKategori
        '
        Me.bKategori.FlatAppearance.BorderSize = 0
        Me.bKategori.Image = CType(resources.GetObject("bKategori.Image"), System.Drawing.Image)
        Me.bKategori.Location = New System.Drawing.Point(364, 126)
        Me.bKategori.Name = "bKategori"
        Me.bKategori.Size = New System.Drawing.Size(31, 27)
        Me.bKategori.TabIndex = 82
        Me.bKategori.UseVisualStyleBackColor = True
        '
        'cSupplier
        '
        Me.cSupplier.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cSupplier.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cSupplier.BackColor = System.Drawing.Color.White
        Me.cSupplier.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cSupplier.FormattingEnabled = True
        Me.cSupplier.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cSupplier.Location = New System.Drawing.Point(123, 65)
        Me.cSupplier.Name = "cSupplier"
        Me.cSupplier.Size = New System.Drawing.Size(235, 25)
        Me.cSupplier.TabIndex = 67
        '
        'cKategori
        '
        Me.cKategori.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cKategori.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cKategori.BackColor = System.Drawing.Color.White
        Me.cKategori.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKategori.FormattingEnabled = True
        Me.cKategori.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cKategori.Location = New System.Drawing.Point(123, 127)
        Me.cKategori.Name = "cKategori"
        Me.cKategori.Size = New System.Drawing.Size(235, 25)
        Me.cKategori.TabIndex = 70
        '
        'lPokok
        '
        Me.lPokok.AutoSize = True
        Me.lPokok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPokok.Location = New System.Drawing.Point(3, 215)
        Me.lPokok.Name = "lPokok"
        Me.lPokok.Size = New System.Drawing.Size(88, 19)
        Me.lPokok.TabIndex = 88
        Me.lPokok.Text = "Harga Pokok"
        '
        'lStok
        '
        Me.lStok.AutoSize = True
        Me.lStok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lStok.Location = New System.Drawing.Point(3, 181)
        Me.lStok.Name = "lStok"
        Me.lStok.Size = New System.Drawing.Size(36, 19)
        Me.lStok.TabIndex = 90
        Me.lStok.Text = "Stok"
        '
        'lJual
        '
        Me.lJual.AutoSize = True
        Me.lJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lJual.Location = New System.Drawing.Point(3, 246)
        Me.lJual.Name = "lJual"
        Me.lJual.Size = New System.Drawing.Size(73, 19)
        Me.lJual.TabIndex = 89
        Me.lJual.Text = "Harga Jual"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 19)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Kode Produk"
        '
        'tNama
        '
        Me.tNama.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(123, 35)
        Me.tNama.Name = "tNama"
        Me.tNama.Size = New System.Drawing.Size(272, 25)
        Me.tNama.TabIndex = 66
        '
        'tKode
        '
        Me.tKode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKode.Location = New System.Drawing.Point(123, 5)
        Me.tKode.Name = "tKode"
        Me.tKode.Size = New System.Drawing.Size(272, 25)
        Me.tKode.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 19)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Nama Produk"
        '
        'pnSide
        '
        Me.pnSide.BackColor = System.Drawing.Color.White
        Me.pnSide.Controls.Add(Me.DGVSN)
        Me.pnSide.Controls.Add(Me.lInfo)
        Me.pnSide.Controls.Add(Me.bSN)
        Me.pnSide.Controls.Add(Me.tCari)
        Me.pnSide.Controls.Add(Me.Label11)
        Me.pnSide.Controls.Add(Me.tSN)
        Me.pnSide.Controls.Add(Me.Label10)
        Me.pnSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnSide.Location = New System.Drawing.Point(405, 0)
        Me.pnSide.Name = "pnSide"
        Me.pnSide.Size = New System.Drawing.Size(372, 377)
        Me.pnSide.TabIndex = 12
        '
        'DGVSN
        '
        Me.DGVSN.AllowUserToAddRows = False
        Me.DGVSN.AllowUserToDeleteRows = False
        Me.DGVSN.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGVSN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVSN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVSN.BackgroundColor = System.Drawing.Color.White
        Me.DGVSN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGVSN.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVSN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGVSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVSN.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVSN.EnableHeadersVisualStyles = False
        Me.DGVSN.Location = New System.Drawing.Point(0, 78)
        Me.DGVSN.MultiSelect = False
        Me.DGVSN.Name = "DGVSN"
        Me.DGVSN.RowHeadersVisible = False
        Me.DGVSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVSN.Size = New System.Drawing.Size(372, 270)
        Me.DGVSN.TabIndex = 22
        '
        'lInfo
        '
        Me.lInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lInfo.BackColor = System.Drawing.Color.Transparent
        Me.lInfo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.Location = New System.Drawing.Point(155, 351)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(215, 19)
        Me.lInfo.TabIndex = 21
        Me.lInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'bSN
        '
        Me.bSN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bSN.FlatAppearance.BorderSize = 0
        Me.bSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSN.Image = CType(resources.GetObject("bSN.Image"), System.Drawing.Image)
        Me.bSN.Location = New System.Drawing.Point(338, 9)
        Me.bSN.Name = "bSN"
        Me.bSN.Size = New System.Drawing.Size(31, 27)
        Me.bSN.TabIndex = 1
        Me.bSN.UseVisualStyleBackColor = True
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(67, 50)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(302, 25)
        Me.tCari.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(6, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 19)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Cari SN"
        '
        'tSN
        '
        Me.tSN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tSN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tSN.Location = New System.Drawing.Point(67, 10)
        Me.tSN.Name = "tSN"
        Me.tSN.Size = New System.Drawing.Size(265, 25)
        Me.tSN.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(4, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 19)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "SN"
        '
        'frmEditProduk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(777, 377)
        Me.Controls.Add(Me.pnSide)
        Me.Controls.Add(Me.pTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditProduk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Produk"
        Me.pTop.ResumeLayout(False)
        Me.pTop.PerformLayout()
        Me.pnSide.ResumeLayout(False)
        Me.pnSide.PerformLayout()
        CType(Me.DGVSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pTop As System.Windows.Forms.Panel
    Friend WithEvents pnSide As System.Windows.Forms.Panel
    Friend WithEvents DGVSN As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bSN As System.Windows.Forms.Button
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tSN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tQty2 As IntTextbox
    Friend WithEvents tQty1 As IntTextbox
    Friend WithEvents tGrosir2 As IntTextbox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tGrosir1 As IntTextbox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lGrosir As System.Windows.Forms.Label
    Friend WithEvents tQty As IntTextbox
    Friend WithEvents lVendor As System.Windows.Forms.Label
    Friend WithEvents bVendor As System.Windows.Forms.Button
    Friend WithEvents cVendor As System.Windows.Forms.ComboBox
    Friend WithEvents cSN As System.Windows.Forms.CheckBox
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents tStok As IntTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tJual As IntTextbox
    Friend WithEvents bSupplier As System.Windows.Forms.Button
    Friend WithEvents tPokok As IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bKategori As System.Windows.Forms.Button
    Friend WithEvents cSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents cKategori As System.Windows.Forms.ComboBox
    Friend WithEvents lPokok As System.Windows.Forms.Label
    Friend WithEvents lStok As System.Windows.Forms.Label
    Friend WithEvents lJual As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents tKode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
