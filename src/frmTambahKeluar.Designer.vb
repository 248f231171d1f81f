<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTambahKeluar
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTambahKeluar))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.bCetakUlang = New System.Windows.Forms.Button()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.cCetak = New System.Windows.Forms.CheckBox()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.bEdit = New System.Windows.Forms.Button()
        Me.bBaru = New System.Windows.Forms.Button()
        Me.bCetak = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.listDGV = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.dgvSN = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.menudaftar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTambah = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmKurang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmHapus = New System.Windows.Forms.ToolStripMenuItem()
        Me.menustrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmPilih = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.bCustomer = New System.Windows.Forms.Button()
        Me.cCustomer = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ltotal = New System.Windows.Forms.Label()
        Me.DGV = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.lJudul = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.listDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menudaftar.SuspendLayout()
        Me.menustrip.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lInfo)
        Me.Panel2.Controls.Add(Me.bCetakUlang)
        Me.Panel2.Controls.Add(Me.bRefresh)
        Me.Panel2.Controls.Add(Me.cCetak)
        Me.Panel2.Controls.Add(Me.bSimpan)
        Me.Panel2.Controls.Add(Me.bHapus)
        Me.Panel2.Controls.Add(Me.bEdit)
        Me.Panel2.Controls.Add(Me.bBaru)
        Me.Panel2.Controls.Add(Me.bCetak)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 687)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(1370, 62)
        Me.Panel2.TabIndex = 18
        '
        'lInfo
        '
        Me.lInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lInfo.Location = New System.Drawing.Point(457, 5)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.lInfo.Size = New System.Drawing.Size(487, 52)
        Me.lInfo.TabIndex = 27
        Me.lInfo.Text = "Bantuan"
        '
        'bCetakUlang
        '
        Me.bCetakUlang.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bCetakUlang.Dock = System.Windows.Forms.DockStyle.Right
        Me.bCetakUlang.FlatAppearance.BorderSize = 0
        Me.bCetakUlang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCetakUlang.Image = CType(resources.GetObject("bCetakUlang.Image"), System.Drawing.Image)
        Me.bCetakUlang.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCetakUlang.Location = New System.Drawing.Point(944, 5)
        Me.bCetakUlang.Name = "bCetakUlang"
        Me.bCetakUlang.Size = New System.Drawing.Size(123, 52)
        Me.bCetakUlang.TabIndex = 30
        Me.bCetakUlang.TabStop = False
        Me.bCetakUlang.Text = "Re-Print (F8)"
        Me.bCetakUlang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetakUlang.UseVisualStyleBackColor = False
        '
        'bRefresh
        '
        Me.bRefresh.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bRefresh.Location = New System.Drawing.Point(338, 5)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(119, 52)
        Me.bRefresh.TabIndex = 29
        Me.bRefresh.TabStop = False
        Me.bRefresh.Text = "Refresh ( F5 )"
        Me.bRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRefresh.UseVisualStyleBackColor = False
        '
        'cCetak
        '
        Me.cCetak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cCetak.AutoSize = True
        Me.cCetak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCetak.Location = New System.Drawing.Point(962, 10)
        Me.cCetak.Name = "cCetak"
        Me.cCetak.Size = New System.Drawing.Size(94, 20)
        Me.cCetak.TabIndex = 25
        Me.cCetak.TabStop = False
        Me.cCetak.Text = "Cetak ( F9 )"
        Me.cCetak.UseVisualStyleBackColor = True
        Me.cCetak.Visible = False
        '
        'bSimpan
        '
        Me.bSimpan.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bSimpan.Dock = System.Windows.Forms.DockStyle.Right
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(1067, 5)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(123, 52)
        Me.bSimpan.TabIndex = 24
        Me.bSimpan.TabStop = False
        Me.bSimpan.Text = "Simpan ( F9 )"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = False
        '
        'bHapus
        '
        Me.bHapus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bHapus.Dock = System.Windows.Forms.DockStyle.Left
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bHapus.Location = New System.Drawing.Point(213, 5)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(125, 52)
        Me.bHapus.TabIndex = 23
        Me.bHapus.TabStop = False
        Me.bHapus.Text = "Hapus ( Del )"
        Me.bHapus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapus.UseVisualStyleBackColor = False
        '
        'bEdit
        '
        Me.bEdit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.bEdit.FlatAppearance.BorderSize = 0
        Me.bEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bEdit.Image = CType(resources.GetObject("bEdit.Image"), System.Drawing.Image)
        Me.bEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bEdit.Location = New System.Drawing.Point(109, 5)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(104, 52)
        Me.bEdit.TabIndex = 22
        Me.bEdit.TabStop = False
        Me.bEdit.Text = "Edit ( F2)"
        Me.bEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEdit.UseVisualStyleBackColor = False
        '
        'bBaru
        '
        Me.bBaru.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bBaru.Dock = System.Windows.Forms.DockStyle.Left
        Me.bBaru.FlatAppearance.BorderSize = 0
        Me.bBaru.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBaru.Image = CType(resources.GetObject("bBaru.Image"), System.Drawing.Image)
        Me.bBaru.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBaru.Location = New System.Drawing.Point(5, 5)
        Me.bBaru.Name = "bBaru"
        Me.bBaru.Size = New System.Drawing.Size(104, 52)
        Me.bBaru.TabIndex = 21
        Me.bBaru.TabStop = False
        Me.bBaru.Text = "Baru ( F1 )"
        Me.bBaru.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBaru.UseVisualStyleBackColor = False
        '
        'bCetak
        '
        Me.bCetak.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bCetak.Dock = System.Windows.Forms.DockStyle.Right
        Me.bCetak.FlatAppearance.BorderSize = 0
        Me.bCetak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCetak.Image = CType(resources.GetObject("bCetak.Image"), System.Drawing.Image)
        Me.bCetak.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCetak.Location = New System.Drawing.Point(1190, 5)
        Me.bCetak.Name = "bCetak"
        Me.bCetak.Size = New System.Drawing.Size(175, 52)
        Me.bCetak.TabIndex = 26
        Me.bCetak.TabStop = False
        Me.bCetak.Text = "Simpan && Cetak ( F10 )"
        Me.bCetak.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetak.UseVisualStyleBackColor = False
        '
        'tCari
        '
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(121, 99)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(302, 33)
        Me.tCari.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 25)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Cari Produk"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Panel1.Controls.Add(Me.listDGV)
        Me.Panel1.Controls.Add(Me.dgvSN)
        Me.Panel1.Location = New System.Drawing.Point(0, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 560)
        Me.Panel1.TabIndex = 21
        '
        'listDGV
        '
        Me.listDGV.AllowUserToAddRows = False
        Me.listDGV.AllowUserToDeleteRows = False
        Me.listDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle79.BackColor = System.Drawing.Color.WhiteSmoke
        Me.listDGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle79
        Me.listDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.listDGV.BackgroundColor = System.Drawing.Color.White
        Me.listDGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.listDGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        DataGridViewCellStyle80.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.listDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle80
        Me.listDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle81.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.listDGV.DefaultCellStyle = DataGridViewCellStyle81
        Me.listDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listDGV.EnableHeadersVisualStyles = False
        Me.listDGV.Location = New System.Drawing.Point(0, 0)
        Me.listDGV.MultiSelect = False
        Me.listDGV.Name = "listDGV"
        Me.listDGV.RowHeadersVisible = False
        Me.listDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.listDGV.Size = New System.Drawing.Size(1123, 560)
        Me.listDGV.TabIndex = 1
        '
        'dgvSN
        '
        Me.dgvSN.AllowUserToAddRows = False
        Me.dgvSN.AllowUserToDeleteRows = False
        Me.dgvSN.AllowUserToResizeRows = False
        DataGridViewCellStyle82.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle82
        Me.dgvSN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSN.BackgroundColor = System.Drawing.Color.White
        Me.dgvSN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvSN.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle83.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle83.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle83.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle83.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle83.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle83.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle83
        Me.dgvSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle84.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle84.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle84.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle84.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle84.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSN.DefaultCellStyle = DataGridViewCellStyle84
        Me.dgvSN.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvSN.EnableHeadersVisualStyles = False
        Me.dgvSN.Location = New System.Drawing.Point(1123, 0)
        Me.dgvSN.MultiSelect = False
        Me.dgvSN.Name = "dgvSN"
        Me.dgvSN.RowHeadersVisible = False
        Me.dgvSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSN.Size = New System.Drawing.Size(247, 560)
        Me.dgvSN.TabIndex = 4
        Me.dgvSN.Visible = False
        '
        'menudaftar
        '
        Me.menudaftar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTambah, Me.cmKurang, Me.cmEdit, Me.cmHapus})
        Me.menudaftar.Name = "menudaftar"
        Me.menudaftar.Size = New System.Drawing.Size(196, 92)
        '
        'cmTambah
        '
        Me.cmTambah.Name = "cmTambah"
        Me.cmTambah.Size = New System.Drawing.Size(195, 22)
        Me.cmTambah.Text = "Tambah / +1   ( pg Up)"
        '
        'cmKurang
        '
        Me.cmKurang.Name = "cmKurang"
        Me.cmKurang.Size = New System.Drawing.Size(195, 22)
        Me.cmKurang.Text = "Kurangi / -1    ( pg Dn)"
        '
        'cmEdit
        '
        Me.cmEdit.Name = "cmEdit"
        Me.cmEdit.Size = New System.Drawing.Size(195, 22)
        Me.cmEdit.Text = "Edit               ( F2 )"
        '
        'cmHapus
        '
        Me.cmHapus.Name = "cmHapus"
        Me.cmHapus.Size = New System.Drawing.Size(195, 22)
        Me.cmHapus.Text = "Hapus       ( Delete )"
        '
        'menustrip
        '
        Me.menustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmPilih})
        Me.menustrip.Name = "menu"
        Me.menustrip.Size = New System.Drawing.Size(148, 26)
        '
        'cmPilih
        '
        Me.cmPilih.Name = "cmPilih"
        Me.cmPilih.Size = New System.Drawing.Size(147, 22)
        Me.cmPilih.Text = "Pilih   ( Enter )"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lJudul)
        Me.Panel3.Controls.Add(Me.bCustomer)
        Me.Panel3.Controls.Add(Me.cCustomer)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1370, 93)
        Me.Panel3.TabIndex = 22
        '
        'bCustomer
        '
        Me.bCustomer.FlatAppearance.BorderSize = 0
        Me.bCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCustomer.Location = New System.Drawing.Point(344, 53)
        Me.bCustomer.Name = "bCustomer"
        Me.bCustomer.Size = New System.Drawing.Size(79, 35)
        Me.bCustomer.TabIndex = 61
        Me.bCustomer.Text = "+ ( F4 )"
        Me.bCustomer.UseVisualStyleBackColor = True
        '
        'cCustomer
        '
        Me.cCustomer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cCustomer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cCustomer.BackColor = System.Drawing.Color.White
        Me.cCustomer.DropDownWidth = 300
        Me.cCustomer.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCustomer.FormattingEnabled = True
        Me.cCustomer.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cCustomer.Location = New System.Drawing.Point(121, 54)
        Me.cCustomer.Name = "cCustomer"
        Me.cCustomer.Size = New System.Drawing.Size(217, 33)
        Me.cCustomer.TabIndex = 60
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(4, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 25)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Customer"
        '
        'ltotal
        '
        Me.ltotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ltotal.Font = New System.Drawing.Font("PMingLiU-ExtB", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.ForeColor = System.Drawing.Color.Gold
        Me.ltotal.Location = New System.Drawing.Point(534, 45)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(824, 77)
        Me.ltotal.TabIndex = 23
        Me.ltotal.Text = "Total  Rp 0"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle85.BackColor = System.Drawing.Color.LemonChiffon
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle85
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle86.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle86.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle86.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle86.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle86.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle86.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle86
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle87.BackColor = System.Drawing.Color.Beige
        DataGridViewCellStyle87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle87.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle87.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle87.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle87.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle87
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(121, 133)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1246, 548)
        Me.DGV.TabIndex = 17
        '
        'lJudul
        '
        Me.lJudul.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lJudul.Dock = System.Windows.Forms.DockStyle.Top
        Me.lJudul.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lJudul.ForeColor = System.Drawing.Color.White
        Me.lJudul.Location = New System.Drawing.Point(0, 0)
        Me.lJudul.Name = "lJudul"
        Me.lJudul.Size = New System.Drawing.Size(1370, 36)
        Me.lJudul.TabIndex = 79
        Me.lJudul.Text = "Transaksi Stok Keluar"
        Me.lJudul.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTambahKeluar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1370, 749)
        Me.Controls.Add(Me.ltotal)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.tCari)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTambahKeluar"
        Me.Text = "Tambah Keluar"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.listDGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menudaftar.ResumeLayout(False)
        Me.menustrip.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGV As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents listDGV As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents dgvSN As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents menustrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmPilih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menudaftar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmHapus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTambah As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmKurang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cCetak As System.Windows.Forms.CheckBox
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents bBaru As System.Windows.Forms.Button
    Friend WithEvents cCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents bCustomer As System.Windows.Forms.Button
    Friend WithEvents ltotal As System.Windows.Forms.Label
    Friend WithEvents bCetak As System.Windows.Forms.Button
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents bCetakUlang As System.Windows.Forms.Button
    Friend WithEvents lJudul As System.Windows.Forms.Label
End Class
