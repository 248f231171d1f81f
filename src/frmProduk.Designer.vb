<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProduk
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProduk))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.cKategori = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.menuProduk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHapus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMutasi = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabel = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.dgvSN = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.bPrint = New System.Windows.Forms.Button()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.bEdit = New System.Windows.Forms.Button()
        Me.bTambah = New System.Windows.Forms.Button()
        Me.bImpor = New System.Windows.Forms.Button()
        Me.bEkspor = New System.Windows.Forms.Button()
        Me.cVendor = New System.Windows.Forms.ComboBox()
        Me.lVendor = New System.Windows.Forms.Label()
        Me.bKonfigurasi = New System.Windows.Forms.Button()
        Me.bMonitor = New System.Windows.Forms.Button()
        Me.pTop = New System.Windows.Forms.Panel()
        Me.menuProduk.SuspendLayout()
        Me.tabel.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Cari Produk"
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(97, 34)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(297, 25)
        Me.tCari.TabIndex = 2
        '
        'lInfo
        '
        Me.lInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lInfo.BackColor = System.Drawing.Color.Transparent
        Me.lInfo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.Location = New System.Drawing.Point(534, 429)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(355, 19)
        Me.lInfo.TabIndex = 8
        Me.lInfo.Text = "Total Produk : 0 Jumlah Produk : 0"
        Me.lInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cKategori
        '
        Me.cKategori.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cKategori.BackColor = System.Drawing.Color.White
        Me.cKategori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cKategori.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKategori.FormattingEnabled = True
        Me.cKategori.Location = New System.Drawing.Point(737, 34)
        Me.cKategori.Name = "cKategori"
        Me.cKategori.Size = New System.Drawing.Size(148, 25)
        Me.cKategori.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(671, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 19)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Kategori"
        '
        'menuProduk
        '
        Me.menuProduk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mEdit, Me.mHapus, Me.mMutasi})
        Me.menuProduk.Name = "menuCustomer"
        Me.menuProduk.Size = New System.Drawing.Size(111, 70)
        '
        'mEdit
        '
        Me.mEdit.Name = "mEdit"
        Me.mEdit.Size = New System.Drawing.Size(110, 22)
        Me.mEdit.Text = "Edit"
        '
        'mHapus
        '
        Me.mHapus.Name = "mHapus"
        Me.mHapus.Size = New System.Drawing.Size(110, 22)
        Me.mHapus.Text = "Hapus"
        '
        'mMutasi
        '
        Me.mMutasi.Name = "mMutasi"
        Me.mMutasi.Size = New System.Drawing.Size(110, 22)
        Me.mMutasi.Text = "Mutasi"
        '
        'tabel
        '
        Me.tabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabel.ColumnCount = 2
        Me.tabel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tabel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tabel.Controls.Add(Me.dgv, 0, 0)
        Me.tabel.Controls.Add(Me.dgvSN, 1, 0)
        Me.tabel.Location = New System.Drawing.Point(-1, 65)
        Me.tabel.Name = "tabel"
        Me.tabel.RowCount = 1
        Me.tabel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tabel.Size = New System.Drawing.Size(888, 358)
        Me.tabel.TabIndex = 27
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgv.ContextMenuStrip = Me.menuProduk
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.Location = New System.Drawing.Point(3, 3)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(882, 352)
        Me.dgv.TabIndex = 0
        '
        'dgvSN
        '
        Me.dgvSN.AllowUserToAddRows = False
        Me.dgvSN.AllowUserToDeleteRows = False
        Me.dgvSN.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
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
        Me.dgvSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSN.EnableHeadersVisualStyles = False
        Me.dgvSN.Location = New System.Drawing.Point(891, 3)
        Me.dgvSN.MultiSelect = False
        Me.dgvSN.Name = "dgvSN"
        Me.dgvSN.RowHeadersVisible = False
        Me.dgvSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSN.Size = New System.Drawing.Size(1, 352)
        Me.dgvSN.TabIndex = 26
        '
        'bPrint
        '
        Me.bPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bPrint.FlatAppearance.BorderSize = 0
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.Location = New System.Drawing.Point(342, 429)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(126, 29)
        Me.bPrint.TabIndex = 28
        Me.bPrint.Text = "[F3] Cetak"
        Me.bPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrint.UseVisualStyleBackColor = True
        '
        'bRefresh
        '
        Me.bRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.Location = New System.Drawing.Point(468, 429)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(113, 29)
        Me.bRefresh.TabIndex = 48
        Me.bRefresh.Text = "[F5] Refresh"
        Me.bRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRefresh.UseVisualStyleBackColor = True
        '
        'bHapus
        '
        Me.bHapus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.Location = New System.Drawing.Point(229, 429)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(113, 29)
        Me.bHapus.TabIndex = 47
        Me.bHapus.Text = "[DEL] Hapus"
        Me.bHapus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapus.UseVisualStyleBackColor = True
        '
        'bEdit
        '
        Me.bEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bEdit.FlatAppearance.BorderSize = 0
        Me.bEdit.Image = CType(resources.GetObject("bEdit.Image"), System.Drawing.Image)
        Me.bEdit.Location = New System.Drawing.Point(116, 429)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(113, 29)
        Me.bEdit.TabIndex = 46
        Me.bEdit.Text = "[ F2/Enter ] Edit"
        Me.bEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEdit.UseVisualStyleBackColor = True
        '
        'bTambah
        '
        Me.bTambah.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bTambah.FlatAppearance.BorderSize = 0
        Me.bTambah.Image = CType(resources.GetObject("bTambah.Image"), System.Drawing.Image)
        Me.bTambah.Location = New System.Drawing.Point(3, 429)
        Me.bTambah.Name = "bTambah"
        Me.bTambah.Size = New System.Drawing.Size(113, 29)
        Me.bTambah.TabIndex = 45
        Me.bTambah.Text = "[F1] Tambah"
        Me.bTambah.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bTambah.UseVisualStyleBackColor = True
        '
        'bImpor
        '
        Me.bImpor.Dock = System.Windows.Forms.DockStyle.Left
        Me.bImpor.FlatAppearance.BorderSize = 0
        Me.bImpor.Image = CType(resources.GetObject("bImpor.Image"), System.Drawing.Image)
        Me.bImpor.Location = New System.Drawing.Point(95, 0)
        Me.bImpor.Margin = New System.Windows.Forms.Padding(0)
        Me.bImpor.Name = "bImpor"
        Me.bImpor.Size = New System.Drawing.Size(91, 31)
        Me.bImpor.TabIndex = 49
        Me.bImpor.Text = "Impor CSV"
        Me.bImpor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bImpor.UseVisualStyleBackColor = True
        '
        'bEkspor
        '
        Me.bEkspor.Dock = System.Windows.Forms.DockStyle.Left
        Me.bEkspor.FlatAppearance.BorderSize = 0
        Me.bEkspor.Image = CType(resources.GetObject("bEkspor.Image"), System.Drawing.Image)
        Me.bEkspor.Location = New System.Drawing.Point(186, 0)
        Me.bEkspor.Margin = New System.Windows.Forms.Padding(0)
        Me.bEkspor.Name = "bEkspor"
        Me.bEkspor.Size = New System.Drawing.Size(105, 31)
        Me.bEkspor.TabIndex = 50
        Me.bEkspor.Text = "Ekspor CSV"
        Me.bEkspor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEkspor.UseVisualStyleBackColor = True
        '
        'cVendor
        '
        Me.cVendor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cVendor.BackColor = System.Drawing.Color.White
        Me.cVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cVendor.FormattingEnabled = True
        Me.cVendor.Location = New System.Drawing.Point(468, 34)
        Me.cVendor.Name = "cVendor"
        Me.cVendor.Size = New System.Drawing.Size(176, 25)
        Me.cVendor.TabIndex = 52
        '
        'lVendor
        '
        Me.lVendor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lVendor.AutoSize = True
        Me.lVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVendor.Location = New System.Drawing.Point(400, 37)
        Me.lVendor.Name = "lVendor"
        Me.lVendor.Size = New System.Drawing.Size(54, 19)
        Me.lVendor.TabIndex = 51
        Me.lVendor.Text = "Vendor"
        '
        'bKonfigurasi
        '
        Me.bKonfigurasi.Dock = System.Windows.Forms.DockStyle.Left
        Me.bKonfigurasi.FlatAppearance.BorderSize = 0
        Me.bKonfigurasi.Image = CType(resources.GetObject("bKonfigurasi.Image"), System.Drawing.Image)
        Me.bKonfigurasi.Location = New System.Drawing.Point(0, 0)
        Me.bKonfigurasi.Margin = New System.Windows.Forms.Padding(0)
        Me.bKonfigurasi.Name = "bKonfigurasi"
        Me.bKonfigurasi.Size = New System.Drawing.Size(95, 31)
        Me.bKonfigurasi.TabIndex = 53
        Me.bKonfigurasi.Text = "Konfigurasi"
        Me.bKonfigurasi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bKonfigurasi.UseVisualStyleBackColor = True
        '
        'bMonitor
        '
        Me.bMonitor.Dock = System.Windows.Forms.DockStyle.Left
        Me.bMonitor.FlatAppearance.BorderSize = 0
        Me.bMonitor.Image = CType(resources.GetObject("bMonitor.Image"), System.Drawing.Image)
        Me.bMonitor.Location = New System.Drawing.Point(291, 0)
        Me.bMonitor.Margin = New System.Windows.Forms.Padding(0)
        Me.bMonitor.Name = "bMonitor"
        Me.bMonitor.Size = New System.Drawing.Size(79, 31)
        Me.bMonitor.TabIndex = 54
        Me.bMonitor.Text = "Monitor"
        Me.bMonitor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bMonitor.UseVisualStyleBackColor = True
        '
        'pTop
        '
        Me.pTop.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pTop.Controls.Add(Me.bMonitor)
        Me.pTop.Controls.Add(Me.bEkspor)
        Me.pTop.Controls.Add(Me.bImpor)
        Me.pTop.Controls.Add(Me.bKonfigurasi)
        Me.pTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTop.Location = New System.Drawing.Point(0, 0)
        Me.pTop.Margin = New System.Windows.Forms.Padding(0)
        Me.pTop.Name = "pTop"
        Me.pTop.Size = New System.Drawing.Size(892, 31)
        Me.pTop.TabIndex = 55
        '
        'frmProduk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(892, 470)
        Me.Controls.Add(Me.pTop)
        Me.Controls.Add(Me.cVendor)
        Me.Controls.Add(Me.lVendor)
        Me.Controls.Add(Me.bRefresh)
        Me.Controls.Add(Me.bHapus)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.bTambah)
        Me.Controls.Add(Me.bPrint)
        Me.Controls.Add(Me.tabel)
        Me.Controls.Add(Me.cKategori)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lInfo)
        Me.Controls.Add(Me.tCari)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmProduk"
        Me.Text = "Data Produk"
        Me.menuProduk.ResumeLayout(False)
        Me.tabel.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As CustomDatagrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents cKategori As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents menuProduk As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mHapus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvSN As CustomDatagrid
    Friend WithEvents tabel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents bTambah As System.Windows.Forms.Button
    Friend WithEvents bImpor As System.Windows.Forms.Button
    Friend WithEvents bEkspor As System.Windows.Forms.Button
    Friend WithEvents cVendor As System.Windows.Forms.ComboBox
    Friend WithEvents lVendor As System.Windows.Forms.Label
    Friend WithEvents bKonfigurasi As System.Windows.Forms.Button
    Friend WithEvents bMonitor As System.Windows.Forms.Button
    Friend WithEvents pTop As System.Windows.Forms.Panel
    Friend WithEvents mMutasi As System.Windows.Forms.ToolStripMenuItem
End Class
