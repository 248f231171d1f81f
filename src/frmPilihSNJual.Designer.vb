<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPilihSNJual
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
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lKet = New System.Windows.Forms.Label()
        Me.bTambah = New System.Windows.Forms.Button()
        Me.bReset = New System.Windows.Forms.Button()
        Me.dgvSN = New CustomDGV()
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tCari
        '
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(65, 2)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(298, 25)
        Me.tCari.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 19)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Cari SN"
        '
        'lKet
        '
        Me.lKet.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lKet.Location = New System.Drawing.Point(5, 272)
        Me.lKet.Name = "lKet"
        Me.lKet.Size = New System.Drawing.Size(358, 24)
        Me.lKet.TabIndex = 55
        Me.lKet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bTambah
        '
        Me.bTambah.FlatAppearance.BorderSize = 0
        Me.bTambah.Location = New System.Drawing.Point(264, 299)
        Me.bTambah.Name = "bTambah"
        Me.bTambah.Size = New System.Drawing.Size(99, 27)
        Me.bTambah.TabIndex = 56
        Me.bTambah.Text = "Tambah [ Enter ]"
        Me.bTambah.UseVisualStyleBackColor = True
        '
        'bReset
        '
        Me.bReset.FlatAppearance.BorderSize = 0
        Me.bReset.Location = New System.Drawing.Point(114, 299)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(144, 27)
        Me.bReset.TabIndex = 57
        Me.bReset.Text = "Reset [ Del / F2 ]"
        Me.bReset.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSN.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSN.EnableHeadersVisualStyles = False
        Me.dgvSN.Location = New System.Drawing.Point(3, 31)
        Me.dgvSN.MultiSelect = False
        Me.dgvSN.Name = "dgvSN"
        Me.dgvSN.RowHeadersVisible = False
        Me.dgvSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSN.Size = New System.Drawing.Size(360, 238)
        Me.dgvSN.TabIndex = 0
        '
        'frmPilihSNJual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 331)
        Me.Controls.Add(Me.bReset)
        Me.Controls.Add(Me.bTambah)
        Me.Controls.Add(Me.tCari)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgvSN)
        Me.Controls.Add(Me.lKet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPilihSNJual"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pilih SN"
        CType(Me.dgvSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSN As Aplikasi_Kasir_Grosir_Konter_HP.CustomDGV
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lKet As System.Windows.Forms.Label
    Friend WithEvents bTambah As System.Windows.Forms.Button
    Friend WithEvents bReset As System.Windows.Forms.Button
End Class
