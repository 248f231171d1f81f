<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPembelian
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPembelian))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.bEdit = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.lTotal = New System.Windows.Forms.Label()
        Me.cFilter = New System.Windows.Forms.ComboBox()
        Me.cOperator = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tgl = New System.Windows.Forms.DateTimePicker()
        Me.bPrint = New System.Windows.Forms.Button()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.bTambah = New System.Windows.Forms.Button()
        Me.tabel = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.dgvSN = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.tabel.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lInfo
        '
        Me.lInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lInfo.BackColor = System.Drawing.Color.Transparent
        Me.lInfo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.Location = New System.Drawing.Point(462, 358)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(460, 19)
        Me.lInfo.TabIndex = 20
        Me.lInfo.Text = "Total Transaksi : 0 Jumlah Item : 0"
        Me.lInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'bEdit
        '
        Me.bEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bEdit.FlatAppearance.BorderSize = 0
        Me.bEdit.Location = New System.Drawing.Point(426, 352)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(84, 29)
        Me.bEdit.TabIndex = 18
        Me.bEdit.Text = "[F2] Edit"
        Me.bEdit.UseVisualStyleBackColor = True
        Me.bEdit.Visible = False
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(174, 8)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(281, 25)
        Me.tCari.TabIndex = 14
        '
        'lTotal
        '
        Me.lTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lTotal.BackColor = System.Drawing.Color.Transparent
        Me.lTotal.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotal.Location = New System.Drawing.Point(3, 393)
        Me.lTotal.Name = "lTotal"
        Me.lTotal.Size = New System.Drawing.Size(919, 48)
        Me.lTotal.TabIndex = 24
        Me.lTotal.Text = "Total Pembelian : Rp 0"
        Me.lTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cFilter
        '
        Me.cFilter.BackColor = System.Drawing.Color.White
        Me.cFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cFilter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFilter.FormattingEnabled = True
        Me.cFilter.Location = New System.Drawing.Point(2, 8)
        Me.cFilter.Name = "cFilter"
        Me.cFilter.Size = New System.Drawing.Size(164, 25)
        Me.cFilter.TabIndex = 25
        '
        'cOperator
        '
        Me.cOperator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cOperator.BackColor = System.Drawing.Color.White
        Me.cOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cOperator.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cOperator.FormattingEnabled = True
        Me.cOperator.Location = New System.Drawing.Point(532, 8)
        Me.cOperator.Name = "cOperator"
        Me.cOperator.Size = New System.Drawing.Size(164, 25)
        Me.cOperator.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(461, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 19)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Operator"
        '
        'tgl
        '
        Me.tgl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tgl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgl.Location = New System.Drawing.Point(721, 9)
        Me.tgl.Name = "tgl"
        Me.tgl.Size = New System.Drawing.Size(200, 23)
        Me.tgl.TabIndex = 28
        '
        'bPrint
        '
        Me.bPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bPrint.FlatAppearance.BorderSize = 0
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bPrint.Location = New System.Drawing.Point(212, 361)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(128, 29)
        Me.bPrint.TabIndex = 35
        Me.bPrint.Text = "[F3] Print"
        Me.bPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrint.UseVisualStyleBackColor = True
        '
        'bRefresh
        '
        Me.bRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bRefresh.Location = New System.Drawing.Point(340, 361)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(128, 29)
        Me.bRefresh.TabIndex = 34
        Me.bRefresh.Text = "[F5] Refresh"
        Me.bRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRefresh.UseVisualStyleBackColor = True
        '
        'bHapus
        '
        Me.bHapus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bHapus.Location = New System.Drawing.Point(107, 361)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(105, 29)
        Me.bHapus.TabIndex = 33
        Me.bHapus.Text = "[DEL] Hapus"
        Me.bHapus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapus.UseVisualStyleBackColor = True
        '
        'bTambah
        '
        Me.bTambah.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bTambah.FlatAppearance.BorderSize = 0
        Me.bTambah.Image = CType(resources.GetObject("bTambah.Image"), System.Drawing.Image)
        Me.bTambah.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bTambah.Location = New System.Drawing.Point(2, 361)
        Me.bTambah.Name = "bTambah"
        Me.bTambah.Size = New System.Drawing.Size(105, 29)
        Me.bTambah.TabIndex = 32
        Me.bTambah.Text = "[F1] Tambah"
        Me.bTambah.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bTambah.UseVisualStyleBackColor = True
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
        Me.tabel.Location = New System.Drawing.Point(1, 40)
        Me.tabel.Name = "tabel"
        Me.tabel.RowCount = 1
        Me.tabel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tabel.Size = New System.Drawing.Size(922, 319)
        Me.tabel.TabIndex = 36
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.Location = New System.Drawing.Point(3, 3)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(916, 313)
        Me.dgv.TabIndex = 0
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
        Me.dgvSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSN.EnableHeadersVisualStyles = False
        Me.dgvSN.Location = New System.Drawing.Point(925, 3)
        Me.dgvSN.MultiSelect = False
        Me.dgvSN.Name = "dgvSN"
        Me.dgvSN.RowHeadersVisible = False
        Me.dgvSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSN.Size = New System.Drawing.Size(1, 313)
        Me.dgvSN.TabIndex = 26
        '
        'frmPembelian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 445)
        Me.Controls.Add(Me.tabel)
        Me.Controls.Add(Me.bPrint)
        Me.Controls.Add(Me.bRefresh)
        Me.Controls.Add(Me.bHapus)
        Me.Controls.Add(Me.bTambah)
        Me.Controls.Add(Me.tgl)
        Me.Controls.Add(Me.cOperator)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cFilter)
        Me.Controls.Add(Me.lTotal)
        Me.Controls.Add(Me.lInfo)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.tCari)
        Me.Name = "frmPembelian"
        Me.Text = "Pembelian"
        Me.tabel.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents lTotal As System.Windows.Forms.Label
    Friend WithEvents cFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cOperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tgl As System.Windows.Forms.DateTimePicker
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
    Friend WithEvents bTambah As System.Windows.Forms.Button
    Friend WithEvents tabel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgv As CustomDatagrid
    Friend WithEvents dgvSN As CustomDatagrid
End Class
