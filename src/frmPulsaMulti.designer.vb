<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPulsaMulti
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPulsaMulti))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvNominal = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.bHapusNominal = New System.Windows.Forms.Button()
        Me.bEditNominal = New System.Windows.Forms.Button()
        Me.bTambahNominal = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cJenis = New System.Windows.Forms.ComboBox()
        Me.lVendor = New System.Windows.Forms.Label()
        Me.tCariNominal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvPulsa = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.bEditPulsa = New System.Windows.Forms.Button()
        Me.bTambahPulsa = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.tCariPulsa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lTotal = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.bCetak = New System.Windows.Forms.Button()
        Me.bKonfigurasi = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvNominal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPulsa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(925, 376)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvNominal)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(367, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(558, 376)
        Me.Panel3.TabIndex = 2
        '
        'dgvNominal
        '
        Me.dgvNominal.AllowUserToAddRows = False
        Me.dgvNominal.AllowUserToDeleteRows = False
        Me.dgvNominal.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvNominal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNominal.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNominal.BackgroundColor = System.Drawing.Color.White
        Me.dgvNominal.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvNominal.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNominal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNominal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNominal.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvNominal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvNominal.EnableHeadersVisualStyles = False
        Me.dgvNominal.Location = New System.Drawing.Point(0, 37)
        Me.dgvNominal.MultiSelect = False
        Me.dgvNominal.Name = "dgvNominal"
        Me.dgvNominal.RowHeadersVisible = False
        Me.dgvNominal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNominal.Size = New System.Drawing.Size(558, 308)
        Me.dgvNominal.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.bHapusNominal)
        Me.Panel7.Controls.Add(Me.bEditNominal)
        Me.Panel7.Controls.Add(Me.bTambahNominal)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 345)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Panel7.Size = New System.Drawing.Size(558, 31)
        Me.Panel7.TabIndex = 4
        '
        'bHapusNominal
        '
        Me.bHapusNominal.Dock = System.Windows.Forms.DockStyle.Left
        Me.bHapusNominal.FlatAppearance.BorderSize = 0
        Me.bHapusNominal.Image = CType(resources.GetObject("bHapusNominal.Image"), System.Drawing.Image)
        Me.bHapusNominal.Location = New System.Drawing.Point(135, 3)
        Me.bHapusNominal.Margin = New System.Windows.Forms.Padding(0)
        Me.bHapusNominal.Name = "bHapusNominal"
        Me.bHapusNominal.Size = New System.Drawing.Size(64, 28)
        Me.bHapusNominal.TabIndex = 59
        Me.bHapusNominal.Text = "Hapus"
        Me.bHapusNominal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapusNominal.UseVisualStyleBackColor = True
        '
        'bEditNominal
        '
        Me.bEditNominal.Dock = System.Windows.Forms.DockStyle.Left
        Me.bEditNominal.FlatAppearance.BorderSize = 0
        Me.bEditNominal.Image = CType(resources.GetObject("bEditNominal.Image"), System.Drawing.Image)
        Me.bEditNominal.Location = New System.Drawing.Point(71, 3)
        Me.bEditNominal.Margin = New System.Windows.Forms.Padding(0)
        Me.bEditNominal.Name = "bEditNominal"
        Me.bEditNominal.Size = New System.Drawing.Size(64, 28)
        Me.bEditNominal.TabIndex = 57
        Me.bEditNominal.Text = "Edit"
        Me.bEditNominal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEditNominal.UseVisualStyleBackColor = True
        '
        'bTambahNominal
        '
        Me.bTambahNominal.Dock = System.Windows.Forms.DockStyle.Left
        Me.bTambahNominal.FlatAppearance.BorderSize = 0
        Me.bTambahNominal.Image = CType(resources.GetObject("bTambahNominal.Image"), System.Drawing.Image)
        Me.bTambahNominal.Location = New System.Drawing.Point(0, 3)
        Me.bTambahNominal.Margin = New System.Windows.Forms.Padding(0)
        Me.bTambahNominal.Name = "bTambahNominal"
        Me.bTambahNominal.Size = New System.Drawing.Size(71, 28)
        Me.bTambahNominal.TabIndex = 58
        Me.bTambahNominal.Text = "Tambah"
        Me.bTambahNominal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bTambahNominal.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cJenis)
        Me.Panel4.Controls.Add(Me.lVendor)
        Me.Panel4.Controls.Add(Me.tCariNominal)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(558, 37)
        Me.Panel4.TabIndex = 0
        '
        'cJenis
        '
        Me.cJenis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cJenis.BackColor = System.Drawing.Color.White
        Me.cJenis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cJenis.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cJenis.FormattingEnabled = True
        Me.cJenis.Location = New System.Drawing.Point(379, 6)
        Me.cJenis.Name = "cJenis"
        Me.cJenis.Size = New System.Drawing.Size(176, 25)
        Me.cJenis.TabIndex = 54
        '
        'lVendor
        '
        Me.lVendor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lVendor.AutoSize = True
        Me.lVendor.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVendor.Location = New System.Drawing.Point(330, 9)
        Me.lVendor.Name = "lVendor"
        Me.lVendor.Size = New System.Drawing.Size(38, 19)
        Me.lVendor.TabIndex = 53
        Me.lVendor.Text = "Jenis"
        '
        'tCariNominal
        '
        Me.tCariNominal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCariNominal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCariNominal.Location = New System.Drawing.Point(97, 6)
        Me.tCariNominal.Name = "tCariNominal"
        Me.tCariNominal.Size = New System.Drawing.Size(220, 25)
        Me.tCariNominal.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 19)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cari Nominal"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(357, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 376)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvPulsa)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(357, 376)
        Me.Panel2.TabIndex = 0
        '
        'dgvPulsa
        '
        Me.dgvPulsa.AllowUserToAddRows = False
        Me.dgvPulsa.AllowUserToDeleteRows = False
        Me.dgvPulsa.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvPulsa.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPulsa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPulsa.BackgroundColor = System.Drawing.Color.White
        Me.dgvPulsa.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvPulsa.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPulsa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPulsa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPulsa.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPulsa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPulsa.EnableHeadersVisualStyles = False
        Me.dgvPulsa.Location = New System.Drawing.Point(0, 37)
        Me.dgvPulsa.MultiSelect = False
        Me.dgvPulsa.Name = "dgvPulsa"
        Me.dgvPulsa.RowHeadersVisible = False
        Me.dgvPulsa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPulsa.Size = New System.Drawing.Size(357, 308)
        Me.dgvPulsa.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.bHapus)
        Me.Panel6.Controls.Add(Me.bEditPulsa)
        Me.Panel6.Controls.Add(Me.bTambahPulsa)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 345)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Panel6.Size = New System.Drawing.Size(357, 31)
        Me.Panel6.TabIndex = 3
        '
        'bHapus
        '
        Me.bHapus.Dock = System.Windows.Forms.DockStyle.Left
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.Location = New System.Drawing.Point(135, 3)
        Me.bHapus.Margin = New System.Windows.Forms.Padding(0)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(64, 28)
        Me.bHapus.TabIndex = 56
        Me.bHapus.Text = "Hapus"
        Me.bHapus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapus.UseVisualStyleBackColor = True
        '
        'bEditPulsa
        '
        Me.bEditPulsa.Dock = System.Windows.Forms.DockStyle.Left
        Me.bEditPulsa.FlatAppearance.BorderSize = 0
        Me.bEditPulsa.Image = CType(resources.GetObject("bEditPulsa.Image"), System.Drawing.Image)
        Me.bEditPulsa.Location = New System.Drawing.Point(71, 3)
        Me.bEditPulsa.Margin = New System.Windows.Forms.Padding(0)
        Me.bEditPulsa.Name = "bEditPulsa"
        Me.bEditPulsa.Size = New System.Drawing.Size(64, 28)
        Me.bEditPulsa.TabIndex = 54
        Me.bEditPulsa.Text = "Edit"
        Me.bEditPulsa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEditPulsa.UseVisualStyleBackColor = True
        '
        'bTambahPulsa
        '
        Me.bTambahPulsa.Dock = System.Windows.Forms.DockStyle.Left
        Me.bTambahPulsa.FlatAppearance.BorderSize = 0
        Me.bTambahPulsa.Image = CType(resources.GetObject("bTambahPulsa.Image"), System.Drawing.Image)
        Me.bTambahPulsa.Location = New System.Drawing.Point(0, 3)
        Me.bTambahPulsa.Margin = New System.Windows.Forms.Padding(0)
        Me.bTambahPulsa.Name = "bTambahPulsa"
        Me.bTambahPulsa.Size = New System.Drawing.Size(71, 28)
        Me.bTambahPulsa.TabIndex = 55
        Me.bTambahPulsa.Text = "Tambah"
        Me.bTambahPulsa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bTambahPulsa.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.tCariPulsa)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(357, 37)
        Me.Panel5.TabIndex = 1
        '
        'tCariPulsa
        '
        Me.tCariPulsa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCariPulsa.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCariPulsa.Location = New System.Drawing.Point(87, 6)
        Me.tCariPulsa.Name = "tCariPulsa"
        Me.tCariPulsa.Size = New System.Drawing.Size(267, 25)
        Me.tCariPulsa.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Cari Pulsa"
        '
        'lTotal
        '
        Me.lTotal.BackColor = System.Drawing.Color.Transparent
        Me.lTotal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lTotal.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotal.Location = New System.Drawing.Point(0, 413)
        Me.lTotal.Name = "lTotal"
        Me.lTotal.Size = New System.Drawing.Size(925, 40)
        Me.lTotal.TabIndex = 25
        Me.lTotal.Text = "Total Saldo : Rp 0"
        Me.lTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gray
        Me.Panel8.Controls.Add(Me.bCetak)
        Me.Panel8.Controls.Add(Me.bKonfigurasi)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(925, 37)
        Me.Panel8.TabIndex = 26
        '
        'bCetak
        '
        Me.bCetak.Dock = System.Windows.Forms.DockStyle.Left
        Me.bCetak.FlatAppearance.BorderSize = 0
        Me.bCetak.Image = CType(resources.GetObject("bCetak.Image"), System.Drawing.Image)
        Me.bCetak.Location = New System.Drawing.Point(94, 0)
        Me.bCetak.Margin = New System.Windows.Forms.Padding(0)
        Me.bCetak.Name = "bCetak"
        Me.bCetak.Size = New System.Drawing.Size(76, 37)
        Me.bCetak.TabIndex = 57
        Me.bCetak.Text = "Cetak"
        Me.bCetak.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bCetak.UseVisualStyleBackColor = True
        '
        'bKonfigurasi
        '
        Me.bKonfigurasi.Dock = System.Windows.Forms.DockStyle.Left
        Me.bKonfigurasi.FlatAppearance.BorderSize = 0
        Me.bKonfigurasi.Image = CType(resources.GetObject("bKonfigurasi.Image"), System.Drawing.Image)
        Me.bKonfigurasi.Location = New System.Drawing.Point(0, 0)
        Me.bKonfigurasi.Margin = New System.Windows.Forms.Padding(0)
        Me.bKonfigurasi.Name = "bKonfigurasi"
        Me.bKonfigurasi.Size = New System.Drawing.Size(94, 37)
        Me.bKonfigurasi.TabIndex = 56
        Me.bKonfigurasi.Text = "Konfigurasi"
        Me.bKonfigurasi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bKonfigurasi.UseVisualStyleBackColor = True
        '
        'frmPulsaMulti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 453)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.lTotal)
        Me.Name = "frmPulsaMulti"
        Me.Text = "frmPulsaMulti"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvNominal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvPulsa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dgvNominal As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents dgvPulsa As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents tCariNominal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tCariPulsa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents bHapusNominal As System.Windows.Forms.Button
    Friend WithEvents bEditNominal As System.Windows.Forms.Button
    Friend WithEvents bTambahNominal As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
    Friend WithEvents bEditPulsa As System.Windows.Forms.Button
    Friend WithEvents bTambahPulsa As System.Windows.Forms.Button
    Friend WithEvents lTotal As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents bCetak As System.Windows.Forms.Button
    Friend WithEvents bKonfigurasi As System.Windows.Forms.Button
    Friend WithEvents cJenis As System.Windows.Forms.ComboBox
    Friend WithEvents lVendor As System.Windows.Forms.Label
End Class
