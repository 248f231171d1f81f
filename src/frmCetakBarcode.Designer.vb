<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCetakBarcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCetakBarcode))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tBarcodeSize = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bSetting = New System.Windows.Forms.Button()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.cxToko = New System.Windows.Forms.CheckBox()
        Me.cxNama = New System.Windows.Forms.CheckBox()
        Me.cxHarga = New System.Windows.Forms.CheckBox()
        Me.cxKode = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tBawahBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tAtasBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tKananBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tKiriBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cPrinter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cLayout = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cMode = New System.Windows.Forms.ComboBox()
        Me.bCetak = New System.Windows.Forms.Button()
        Me.bPrint = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tTinggiBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tLebarBarcode = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.pPreview = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.dgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.listdgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listdgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.tBarcodeSize)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.bSetting)
        Me.Panel1.Controls.Add(Me.tNama)
        Me.Panel1.Controls.Add(Me.cxToko)
        Me.Panel1.Controls.Add(Me.cxNama)
        Me.Panel1.Controls.Add(Me.cxHarga)
        Me.Panel1.Controls.Add(Me.cxKode)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cPrinter)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cLayout)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cMode)
        Me.Panel1.Controls.Add(Me.bCetak)
        Me.Panel1.Controls.Add(Me.bPrint)
        Me.Panel1.Controls.Add(Me.tCari)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(890, 136)
        Me.Panel1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(195, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 17)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Barcode Size"
        '
        'tBarcodeSize
        '
        Me.tBarcodeSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tBarcodeSize.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBarcodeSize.Location = New System.Drawing.Point(286, 6)
        Me.tBarcodeSize.Name = "tBarcodeSize"
        Me.tBarcodeSize.Size = New System.Drawing.Size(55, 25)
        Me.tBarcodeSize.TabIndex = 65
        Me.tBarcodeSize.Text = "0"
        Me.tBarcodeSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(280, 108)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 25)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "Baru"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'bSetting
        '
        Me.bSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bSetting.FlatAppearance.BorderSize = 0
        Me.bSetting.Image = CType(resources.GetObject("bSetting.Image"), System.Drawing.Image)
        Me.bSetting.Location = New System.Drawing.Point(177, 108)
        Me.bSetting.Name = "bSetting"
        Me.bSetting.Size = New System.Drawing.Size(98, 25)
        Me.bSetting.TabIndex = 63
        Me.bSetting.Text = "Show Option"
        Me.bSetting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSetting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSetting.UseVisualStyleBackColor = True
        '
        'tNama
        '
        Me.tNama.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(786, 81)
        Me.tNama.Name = "tNama"
        Me.tNama.Size = New System.Drawing.Size(155, 25)
        Me.tNama.TabIndex = 62
        '
        'cxToko
        '
        Me.cxToko.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cxToko.AutoSize = True
        Me.cxToko.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxToko.Location = New System.Drawing.Point(619, 83)
        Me.cxToko.Name = "cxToko"
        Me.cxToko.Size = New System.Drawing.Size(164, 23)
        Me.cxToko.TabIndex = 61
        Me.cxToko.Text = "Tampilkan Nama Toko"
        Me.cxToko.UseVisualStyleBackColor = True
        '
        'cxNama
        '
        Me.cxNama.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cxNama.AutoSize = True
        Me.cxNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxNama.Location = New System.Drawing.Point(619, 60)
        Me.cxNama.Name = "cxNama"
        Me.cxNama.Size = New System.Drawing.Size(178, 23)
        Me.cxNama.TabIndex = 61
        Me.cxNama.Text = "Tampilkan Nama Produk"
        Me.cxNama.UseVisualStyleBackColor = True
        '
        'cxHarga
        '
        Me.cxHarga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cxHarga.AutoSize = True
        Me.cxHarga.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxHarga.Location = New System.Drawing.Point(619, 37)
        Me.cxHarga.Name = "cxHarga"
        Me.cxHarga.Size = New System.Drawing.Size(131, 23)
        Me.cxHarga.TabIndex = 61
        Me.cxHarga.Text = "Tampilkan Harga"
        Me.cxHarga.UseVisualStyleBackColor = True
        '
        'cxKode
        '
        Me.cxKode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cxKode.AutoSize = True
        Me.cxKode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxKode.Location = New System.Drawing.Point(619, 14)
        Me.cxKode.Name = "cxKode"
        Me.cxKode.Size = New System.Drawing.Size(125, 23)
        Me.cxKode.TabIndex = 61
        Me.cxKode.Text = "Tampilkan Kode"
        Me.cxKode.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.tBawahBarcode)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.tAtasBarcode)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.tKananBarcode)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.tKiriBarcode)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(345, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(268, 98)
        Me.GroupBox4.TabIndex = 60
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Margin"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(149, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Bawah"
        '
        'tBawahBarcode
        '
        Me.tBawahBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBawahBarcode.Location = New System.Drawing.Point(199, 60)
        Me.tBawahBarcode.Name = "tBawahBarcode"
        Me.tBawahBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tBawahBarcode.TabIndex = 16
        Me.tBawahBarcode.Text = "0"
        Me.tBawahBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 17)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Atas"
        '
        'tAtasBarcode
        '
        Me.tAtasBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAtasBarcode.Location = New System.Drawing.Point(78, 61)
        Me.tAtasBarcode.Name = "tAtasBarcode"
        Me.tAtasBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tAtasBarcode.TabIndex = 14
        Me.tAtasBarcode.Text = "0"
        Me.tAtasBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(149, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Kanan"
        '
        'tKananBarcode
        '
        Me.tKananBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKananBarcode.Location = New System.Drawing.Point(199, 24)
        Me.tKananBarcode.Name = "tKananBarcode"
        Me.tKananBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tKananBarcode.TabIndex = 12
        Me.tKananBarcode.Text = "0"
        Me.tKananBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 17)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Kiri"
        '
        'tKiriBarcode
        '
        Me.tKiriBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKiriBarcode.Location = New System.Drawing.Point(78, 25)
        Me.tKiriBarcode.Name = "tKiriBarcode"
        Me.tKiriBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tKiriBarcode.TabIndex = 10
        Me.tKiriBarcode.Text = "0"
        Me.tKiriBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 19)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Printer"
        '
        'cPrinter
        '
        Me.cPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cPrinter.BackColor = System.Drawing.Color.White
        Me.cPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPrinter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPrinter.FormattingEnabled = True
        Me.cPrinter.Items.AddRange(New Object() {"Page", "Continuos"})
        Me.cPrinter.Location = New System.Drawing.Point(62, 35)
        Me.cPrinter.Name = "cPrinter"
        Me.cPrinter.Size = New System.Drawing.Size(279, 25)
        Me.cPrinter.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 19)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Layout"
        '
        'cLayout
        '
        Me.cLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cLayout.BackColor = System.Drawing.Color.White
        Me.cLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cLayout.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cLayout.FormattingEnabled = True
        Me.cLayout.Items.AddRange(New Object() {"Grid", "1 Kolom", "2 Kolom", "3 Kolom"})
        Me.cLayout.Location = New System.Drawing.Point(62, 6)
        Me.cLayout.Name = "cLayout"
        Me.cLayout.Size = New System.Drawing.Size(127, 25)
        Me.cLayout.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(177, -22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 19)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Mode"
        Me.Label1.Visible = False
        '
        'cMode
        '
        Me.cMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cMode.BackColor = System.Drawing.Color.White
        Me.cMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cMode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cMode.FormattingEnabled = True
        Me.cMode.Items.AddRange(New Object() {"Page", "Continuos"})
        Me.cMode.Location = New System.Drawing.Point(228, -22)
        Me.cMode.Name = "cMode"
        Me.cMode.Size = New System.Drawing.Size(113, 25)
        Me.cMode.TabIndex = 53
        Me.cMode.Visible = False
        '
        'bCetak
        '
        Me.bCetak.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bCetak.FlatAppearance.BorderSize = 0
        Me.bCetak.Image = CType(resources.GetObject("bCetak.Image"), System.Drawing.Image)
        Me.bCetak.Location = New System.Drawing.Point(93, 108)
        Me.bCetak.Name = "bCetak"
        Me.bCetak.Size = New System.Drawing.Size(81, 25)
        Me.bCetak.TabIndex = 52
        Me.bCetak.Text = "Cetak"
        Me.bCetak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCetak.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetak.UseVisualStyleBackColor = True
        '
        'bPrint
        '
        Me.bPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bPrint.FlatAppearance.BorderSize = 0
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.Location = New System.Drawing.Point(9, 108)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(82, 25)
        Me.bPrint.TabIndex = 51
        Me.bPrint.Text = "Preview"
        Me.bPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrint.UseVisualStyleBackColor = True
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(473, 108)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(414, 25)
        Me.tCari.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(387, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 19)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Cari Produk"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.tTinggiBarcode)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.tLebarBarcode)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(332, 48)
        Me.GroupBox3.TabIndex = 59
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ukuran"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(171, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tinggi"
        '
        'tTinggiBarcode
        '
        Me.tTinggiBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTinggiBarcode.Location = New System.Drawing.Point(235, 15)
        Me.tTinggiBarcode.Name = "tTinggiBarcode"
        Me.tTinggiBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tTinggiBarcode.TabIndex = 8
        Me.tTinggiBarcode.Text = "0"
        Me.tTinggiBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Lebar"
        '
        'tLebarBarcode
        '
        Me.tLebarBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tLebarBarcode.Location = New System.Drawing.Point(68, 15)
        Me.tLebarBarcode.Name = "tLebarBarcode"
        Me.tLebarBarcode.Size = New System.Drawing.Size(55, 25)
        Me.tLebarBarcode.TabIndex = 0
        Me.tLebarBarcode.Text = "0"
        Me.tLebarBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pPreview
        '
        Me.pPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.pPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pPreview.Location = New System.Drawing.Point(10, 0)
        Me.pPreview.Name = "pPreview"
        Me.pPreview.Size = New System.Drawing.Size(521, 272)
        Me.pPreview.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pPreview)
        Me.Panel2.Controls.Add(Me.Splitter1)
        Me.Panel2.Controls.Add(Me.dgv)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(359, 136)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(531, 272)
        Me.Panel2.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(1)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 272)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(531, 272)
        Me.dgv.TabIndex = 3
        Me.dgv.Visible = False
        '
        'listdgv
        '
        Me.listdgv.AllowUserToAddRows = False
        Me.listdgv.AllowUserToDeleteRows = False
        Me.listdgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.listdgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.listdgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.listdgv.BackgroundColor = System.Drawing.Color.White
        Me.listdgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.listdgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.listdgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.listdgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.listdgv.DefaultCellStyle = DataGridViewCellStyle3
        Me.listdgv.Dock = System.Windows.Forms.DockStyle.Left
        Me.listdgv.EnableHeadersVisualStyles = False
        Me.listdgv.Location = New System.Drawing.Point(0, 136)
        Me.listdgv.MultiSelect = False
        Me.listdgv.Name = "listdgv"
        Me.listdgv.RowHeadersVisible = False
        Me.listdgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.listdgv.Size = New System.Drawing.Size(359, 272)
        Me.listdgv.TabIndex = 4
        '
        'frmCetakBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 408)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.listdgv)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCetakBarcode"
        Me.Text = "Preview Laporan Barang"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listdgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pPreview As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents dgv As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents listdgv As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents bCetak As System.Windows.Forms.Button
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cLayout As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tBawahBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tAtasBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tKananBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tKiriBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tTinggiBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tLebarBarcode As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents cxToko As System.Windows.Forms.CheckBox
    Friend WithEvents cxNama As System.Windows.Forms.CheckBox
    Friend WithEvents cxHarga As System.Windows.Forms.CheckBox
    Friend WithEvents cxKode As System.Windows.Forms.CheckBox
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents bSetting As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tBarcodeSize As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
End Class
