<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLaporBeli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLaporBeli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cOperator = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cFilter = New System.Windows.Forms.ComboBox()
        Me.lTotal = New System.Windows.Forms.Label()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tgl1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tgl2 = New System.Windows.Forms.DateTimePicker()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.dgv = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid()
        Me.bPrint = New System.Windows.Forms.Button()
        Me.bHapus = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-1, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "[F8]Mode"
        '
        'cOperator
        '
        Me.cOperator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cOperator.BackColor = System.Drawing.Color.White
        Me.cOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cOperator.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cOperator.FormattingEnabled = True
        Me.cOperator.Location = New System.Drawing.Point(749, 60)
        Me.cOperator.Name = "cOperator"
        Me.cOperator.Size = New System.Drawing.Size(164, 25)
        Me.cOperator.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(669, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 19)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Operator"
        '
        'cFilter
        '
        Me.cFilter.BackColor = System.Drawing.Color.White
        Me.cFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cFilter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFilter.FormattingEnabled = True
        Me.cFilter.Location = New System.Drawing.Point(73, 60)
        Me.cFilter.Name = "cFilter"
        Me.cFilter.Size = New System.Drawing.Size(200, 25)
        Me.cFilter.TabIndex = 34
        '
        'lTotal
        '
        Me.lTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lTotal.BackColor = System.Drawing.Color.Transparent
        Me.lTotal.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotal.Location = New System.Drawing.Point(-3, 370)
        Me.lTotal.Name = "lTotal"
        Me.lTotal.Size = New System.Drawing.Size(518, 48)
        Me.lTotal.TabIndex = 33
        Me.lTotal.Text = "Total Pembelian : Rp 0"
        '
        'lInfo
        '
        Me.lInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lInfo.BackColor = System.Drawing.Color.Transparent
        Me.lInfo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.Location = New System.Drawing.Point(465, 370)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(460, 19)
        Me.lInfo.TabIndex = 32
        Me.lInfo.Text = "Total Transaksi : 0 Jumlah Item : 0"
        Me.lInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(279, 60)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(384, 25)
        Me.tCari.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-1, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 19)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Tanggal"
        '
        'Tgl1
        '
        Me.Tgl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgl1.Location = New System.Drawing.Point(73, 6)
        Me.Tgl1.Name = "Tgl1"
        Me.Tgl1.Size = New System.Drawing.Size(200, 23)
        Me.Tgl1.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-1, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 19)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Sampai"
        '
        'Tgl2
        '
        Me.Tgl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgl2.Location = New System.Drawing.Point(73, 31)
        Me.Tgl2.Name = "Tgl2"
        Me.Tgl2.Size = New System.Drawing.Size(200, 23)
        Me.Tgl2.TabIndex = 41
        '
        'bRefresh
        '
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.Location = New System.Drawing.Point(279, 5)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(113, 49)
        Me.bRefresh.TabIndex = 42
        Me.bRefresh.Text = "[F5] Tampilkan"
        Me.bRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRefresh.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.Location = New System.Drawing.Point(3, 91)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(922, 276)
        Me.dgv.TabIndex = 30
        '
        'bPrint
        '
        Me.bPrint.FlatAppearance.BorderSize = 0
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.Location = New System.Drawing.Point(398, 6)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(140, 48)
        Me.bPrint.TabIndex = 44
        Me.bPrint.Text = "[F3] Preview Cetak"
        Me.bPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrint.UseVisualStyleBackColor = True
        '
        'bHapus
        '
        Me.bHapus.FlatAppearance.BorderSize = 0
        Me.bHapus.Image = CType(resources.GetObject("bHapus.Image"), System.Drawing.Image)
        Me.bHapus.Location = New System.Drawing.Point(658, 6)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(108, 48)
        Me.bHapus.TabIndex = 43
        Me.bHapus.Text = "[DEL] Hapus"
        Me.bHapus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bHapus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bHapus.UseVisualStyleBackColor = True
        Me.bHapus.Visible = False
        '
        'frmLaporBeli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 421)
        Me.Controls.Add(Me.bPrint)
        Me.Controls.Add(Me.bHapus)
        Me.Controls.Add(Me.bRefresh)
        Me.Controls.Add(Me.Tgl2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Tgl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cOperator)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cFilter)
        Me.Controls.Add(Me.lTotal)
        Me.Controls.Add(Me.lInfo)
        Me.Controls.Add(Me.tCari)
        Me.Controls.Add(Me.dgv)
        Me.Name = "frmLaporBeli"
        Me.Text = "frmLaporBeli"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cOperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cFilter As System.Windows.Forms.ComboBox
    Friend WithEvents lTotal As System.Windows.Forms.Label
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents dgv As Aplikasi_Kasir_Grosir_Konter_HP.CustomDatagrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tgl1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tgl2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
End Class
