<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTambahMasuk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTambahMasuk))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.bCetakUlang = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.bCetak = New System.Windows.Forms.Button()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.cCetak = New System.Windows.Forms.CheckBox()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.bEdit = New System.Windows.Forms.Button()
        Me.bBaru = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.listDGV = New CustomDatagrid()
        Me.dgvSN = New CustomDatagrid()
        Me.menudaftarMasuk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTambah = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmKurang = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmHapus = New System.Windows.Forms.ToolStripMenuItem()
        Me.menustripMasuk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmPilih = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGV = New CustomDatagrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cSupplier = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.bTambahProduk = New System.Windows.Forms.Button()
        Me.ltotal = New System.Windows.Forms.Label()
        Me.lJudul = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.listDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menudaftarMasuk.SuspendLayout()
        Me.menustripMasuk.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SlateGray
        Me.Panel2.Controls.Add(Me.lInfo)
        Me.Panel2.Controls.Add(Me.bCetakUlang)
        Me.Panel2.Controls.Add(Me.bSimpan)
        Me.Panel2.Controls.Add(Me.bCetak)
        Me.Panel2.Controls.Add(Me.bRefresh)
        Me.Panel2.Controls.Add(Me.cCetak)
        Me.Panel2.Controls.Add(Me.bHapus)
        Me.Panel2.Controls.Add(Me.bEdit)
        Me.Panel2.Controls.Add(Me.bBaru)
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
        Me.lInfo.Size = New System.Drawing.Size(490, 52)
        Me.lInfo.TabIndex = 30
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
        Me.bCetakUlang.Location = New System.Drawing.Point(947, 5)
        Me.bCetakUlang.Name = "bCetakUlang"
        Me.bCetakUlang.Size = New System.Drawing.Size(122, 52)
        Me.bCetakUlang.TabIndex = 34
        Me.bCetakUlang.TabStop = False
        Me.bCetakUlang.Text = "Re-Print (F8)"
        Me.bCetakUlang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetakUlang.UseVisualStyleBackColor = False
        '
        'bSimpan
        '
        Me.bSimpan.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bSimpan.Dock = System.Windows.Forms.DockStyle.Right
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(1069, 5)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(122, 52)
        Me.bSimpan.TabIndex = 32
        Me.bSimpan.TabStop = False
        Me.bSimpan.Text = "Simpan ( F9 )"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = False
        '
        'bCetak
        '
        Me.bCetak.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bCetak.Dock = System.Windows.Forms.DockStyle.Right
        Me.bCetak.FlatAppearance.BorderSize = 0
        Me.bCetak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCetak.Image = CType(resources.GetObject("bCetak.Image"), System.Drawing.Image)
        Me.bCetak.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCetak.Location = New System.Drawing.Point(1191, 5)
        Me.bCetak.Name = "bCetak"
        Me.bCetak.Size = New System.Drawing.Size(174, 52)
        Me.bCetak.TabIndex = 33
        Me.bCetak.TabStop = False
        Me.bCetak.Text = "Simpan && Cetak ( F10 )"
        Me.bCetak.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetak.UseVisualStyleBackColor = False
        '
        'bRefresh
        '
        Me.bRefresh.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bRefresh.Location = New System.Drawing.Point(340, 5)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(117, 52)
        Me.bRefresh.TabIndex = 31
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
        Me.cCetak.Location = New System.Drawing.Point(1136, 14)
        Me.cCetak.Name = "cCetak"
        Me.cCetak.Size = New System.Drawing.Size(94, 20)
        Me.cCetak.TabIndex = 25
        Me.cCetak.TabStop = False
        Me.cCetak.Text = "Cetak ( F9 )"
        Me.cCetak.UseVisualStyleBackColor = True
        '
        'bHapus
        '
        Me.bHapus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.bHapus.Dock = System.Windows.Forms.DockStyle.Left
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bHapus.Location = New System.Drawing.Point(221, 5)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(119, 52)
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
        Me.bEdit.Location = New System.Drawing.Point(113, 5)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(108, 52)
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
        Me.bBaru.Size = New System.Drawing.Size(108, 52)
        Me.bBaru.TabIndex = 21
        Me.bBaru.TabStop = False
        Me.bBaru.Text = "Baru ( F1 )"
        Me.bBaru.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBaru.UseVisualStyleBackColor = False
        '
        'tCari
        '
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(121, 85)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(302, 33)
        Me.tCari.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 88)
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
        Me.Panel1.Location = New System.Drawing.Point(0, 125)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 561)
        Me.Panel1.TabIndex = 21
        '
        'listDGV
        '
        Me.listDGV.AllowUserToAddRows = False
        Me.listDGV.AllowUserToDeleteRows = False
        Me.listDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.listDGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.listDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.listDGV.BackgroundColor = System.Drawing.Color.White
        Me.listDGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.listDGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.listDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.listDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.listDGV.DefaultCellStyle = DataGridViewCellStyle3
        Me.listDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listDGV.EnableHeadersVisualStyles = False
        Me.listDGV.Location = New System.Drawing.Point(0, 0)
        Me.listDGV.MultiSelect = False
        Me.listDGV.Name = "listDGV"
        Me.listDGV.RowHeadersVisible = False
        Me.listDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.listDGV.Size = New System.Drawing.Size(1123, 561)
        Me.listDGV.TabIndex = 1
        '
        'dgvSN
        '
        Me.dgvSN.AllowUserToAddRows = False
        Me.dgvSN.AllowUserToDeleteRows = False
        Me.dgvSN.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSN.BackgroundColor = System.Drawing.Color.White
        Me.dgvSN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvSN.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSN.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvSN.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvSN.EnableHeadersVisualStyles = False
        Me.dgvSN.Location = New System.Drawing.Point(1123, 0)
        Me.dgvSN.MultiSelect = False
        Me.dgvSN.Name = "dgvSN"
        Me.dgvSN.RowHeadersVisible = False
        Me.dgvSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSN.Size = New System.Drawing.Size(247, 561)
        Me.dgvSN.TabIndex = 4
        Me.dgvSN.Visible = False
        '
        'menudaftarMasuk
        '
        Me.menudaftarMasuk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTambah, Me.cmKurang, Me.cmEdit, Me.cmHapus})
        Me.menudaftarMasuk.Name = "menudaftar"
        Me.menudaftarMasuk.Size = New System.Drawing.Size(196, 92)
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
        'menustripMasuk
        '
        Me.menustripMasuk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmPilih})
        Me.menustripMasuk.Name = "menu"
        Me.menustripMasuk.Size = New System.Drawing.Size(148, 26)
        '
        'cmPilih
        '
        Me.cmPilih.Name = "cmPilih"
        Me.cmPilih.Size = New System.Drawing.Size(147, 22)
        Me.cmPilih.Text = "Pilih   ( Enter )"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LemonChiffon
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Beige
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(121, 121)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1246, 553)
        Me.DGV.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lJudul)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.cSupplier)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1370, 79)
        Me.Panel3.TabIndex = 22
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(427, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 61
        Me.Button2.Text = "+"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cSupplier
        '
        Me.cSupplier.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cSupplier.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cSupplier.BackColor = System.Drawing.Color.White
        Me.cSupplier.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cSupplier.FormattingEnabled = True
        Me.cSupplier.Items.AddRange(New Object() {"Barang", "Jasa"})
        Me.cSupplier.Location = New System.Drawing.Point(121, 42)
        Me.cSupplier.Name = "cSupplier"
        Me.cSupplier.Size = New System.Drawing.Size(300, 33)
        Me.cSupplier.TabIndex = 60
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(4, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 25)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Supplier"
        '
        'bTambahProduk
        '
        Me.bTambahProduk.FlatAppearance.BorderSize = 0
        Me.bTambahProduk.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bTambahProduk.Location = New System.Drawing.Point(429, 84)
        Me.bTambahProduk.Name = "bTambahProduk"
        Me.bTambahProduk.Size = New System.Drawing.Size(42, 35)
        Me.bTambahProduk.TabIndex = 62
        Me.bTambahProduk.Text = "+"
        Me.bTambahProduk.UseVisualStyleBackColor = True
        '
        'ltotal
        '
        Me.ltotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltotal.BackColor = System.Drawing.Color.SlateGray
        Me.ltotal.Font = New System.Drawing.Font("PMingLiU-ExtB", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.ForeColor = System.Drawing.Color.Gold
        Me.ltotal.Location = New System.Drawing.Point(475, 38)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(892, 77)
        Me.ltotal.TabIndex = 63
        Me.ltotal.Text = "Total  Rp 0"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.BottomRight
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
        Me.lJudul.TabIndex = 78
        Me.lJudul.Text = "Transaksi Stok Masuk"
        Me.lJudul.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTambahMasuk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(1370, 749)
        Me.Controls.Add(Me.ltotal)
        Me.Controls.Add(Me.bTambahProduk)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.tCari)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTambahMasuk"
        Me.Text = "Tambah Masuk"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.listDGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menudaftarMasuk.ResumeLayout(False)
        Me.menustripMasuk.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGV As CustomDatagrid
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents listDGV As CustomDatagrid
    Friend WithEvents dgvSN As CustomDatagrid
    Friend WithEvents menustripMasuk As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmPilih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menudaftarMasuk As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmHapus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTambah As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmKurang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cCetak As System.Windows.Forms.CheckBox
    Friend WithEvents bHapus As System.Windows.Forms.Button
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents bBaru As System.Windows.Forms.Button
    Friend WithEvents cSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents bTambahProduk As System.Windows.Forms.Button
    Friend WithEvents ltotal As System.Windows.Forms.Label
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents bCetakUlang As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents bCetak As System.Windows.Forms.Button
    Friend WithEvents lJudul As System.Windows.Forms.Label
End Class
