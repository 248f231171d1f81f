<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPilihMasuk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditPilihMasuk))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tTotal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tQty = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tLama = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tStok = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cxMarkup = New System.Windows.Forms.CheckBox()
        Me.tBaru = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tJual = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tMarkup = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.pnSide = New System.Windows.Forms.Panel()
        Me.DGVSN = New Aplikasi_Kasir_Grosir_Konter_HP.CustomDGV()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.bSN = New System.Windows.Forms.Button()
        Me.tCari = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tSN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cSN = New System.Windows.Forms.CheckBox()
        Me.pnSide.SuspendLayout()
        CType(Me.DGVSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(233, 255)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(142, 37)
        Me.bSimpan.TabIndex = 1
        Me.bSimpan.Text = "Selesai"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 19)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Nama Produk"
        '
        'tNama
        '
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(147, 12)
        Me.tNama.Name = "tNama"
        Me.tNama.Size = New System.Drawing.Size(228, 25)
        Me.tNama.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 19)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Harga Masuk Lama"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 19)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Qty"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 19)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Total"
        '
        'tTotal
        '
        Me.tTotal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTotal.Location = New System.Drawing.Point(147, 224)
        Me.tTotal.Name = "tTotal"
        Me.tTotal.ReadOnly = True
        Me.tTotal.Size = New System.Drawing.Size(228, 25)
        Me.tTotal.TabIndex = 2
        Me.tTotal.TabStop = False
        Me.tTotal.Text = "0"
        '
        'tQty
        '
        Me.tQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tQty.Location = New System.Drawing.Point(147, 193)
        Me.tQty.Name = "tQty"
        Me.tQty.Size = New System.Drawing.Size(228, 25)
        Me.tQty.TabIndex = 0
        Me.tQty.Text = "0"
        '
        'tLama
        '
        Me.tLama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tLama.Location = New System.Drawing.Point(147, 68)
        Me.tLama.Name = "tLama"
        Me.tLama.ReadOnly = True
        Me.tLama.Size = New System.Drawing.Size(228, 25)
        Me.tLama.TabIndex = 4
        Me.tLama.TabStop = False
        Me.tLama.Text = "0"
        '
        'tStok
        '
        Me.tStok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tStok.Location = New System.Drawing.Point(147, 40)
        Me.tStok.Name = "tStok"
        Me.tStok.ReadOnly = True
        Me.tStok.Size = New System.Drawing.Size(228, 25)
        Me.tStok.TabIndex = 5
        Me.tStok.TabStop = False
        Me.tStok.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Sisa Stok"
        '
        'cxMarkup
        '
        Me.cxMarkup.AutoSize = True
        Me.cxMarkup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxMarkup.Location = New System.Drawing.Point(3, 133)
        Me.cxMarkup.Name = "cxMarkup"
        Me.cxMarkup.Size = New System.Drawing.Size(144, 21)
        Me.cxMarkup.TabIndex = 77
        Me.cxMarkup.TabStop = False
        Me.cxMarkup.Text = "Markup Harga Masuk"
        Me.cxMarkup.UseVisualStyleBackColor = True
        '
        'tBaru
        '
        Me.tBaru.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBaru.Location = New System.Drawing.Point(147, 99)
        Me.tBaru.Name = "tBaru"
        Me.tBaru.Size = New System.Drawing.Size(228, 25)
        Me.tBaru.TabIndex = 7
        Me.tBaru.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 19)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Harga Masuk Baru"
        '
        'tJual
        '
        Me.tJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tJual.Location = New System.Drawing.Point(147, 161)
        Me.tJual.Name = "tJual"
        Me.tJual.Size = New System.Drawing.Size(228, 25)
        Me.tJual.TabIndex = 8
        Me.tJual.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 19)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Harga Jual"
        '
        'tMarkup
        '
        Me.tMarkup.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tMarkup.Location = New System.Drawing.Point(147, 130)
        Me.tMarkup.Name = "tMarkup"
        Me.tMarkup.ReadOnly = True
        Me.tMarkup.Size = New System.Drawing.Size(228, 25)
        Me.tMarkup.TabIndex = 3
        Me.tMarkup.TabStop = False
        Me.tMarkup.Text = "0"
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
        Me.pnSide.Location = New System.Drawing.Point(398, 0)
        Me.pnSide.Name = "pnSide"
        Me.pnSide.Size = New System.Drawing.Size(323, 305)
        Me.pnSide.TabIndex = 82
        '
        'DGVSN
        '
        Me.DGVSN.AllowUserToAddRows = False
        Me.DGVSN.AllowUserToDeleteRows = False
        Me.DGVSN.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGVSN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVSN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGVSN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVSN.BackgroundColor = System.Drawing.Color.White
        Me.DGVSN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGVSN.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVSN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVSN.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVSN.EnableHeadersVisualStyles = False
        Me.DGVSN.Location = New System.Drawing.Point(0, 81)
        Me.DGVSN.MultiSelect = False
        Me.DGVSN.Name = "DGVSN"
        Me.DGVSN.RowHeadersVisible = False
        Me.DGVSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVSN.Size = New System.Drawing.Size(323, 189)
        Me.DGVSN.TabIndex = 22
        '
        'lInfo
        '
        Me.lInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lInfo.BackColor = System.Drawing.Color.Transparent
        Me.lInfo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInfo.Location = New System.Drawing.Point(105, 277)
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
        Me.bSN.Location = New System.Drawing.Point(289, 9)
        Me.bSN.Name = "bSN"
        Me.bSN.Size = New System.Drawing.Size(31, 27)
        Me.bSN.TabIndex = 1
        Me.bSN.Text = "+"
        Me.bSN.UseVisualStyleBackColor = True
        '
        'tCari
        '
        Me.tCari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tCari.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCari.Location = New System.Drawing.Point(67, 50)
        Me.tCari.Name = "tCari"
        Me.tCari.Size = New System.Drawing.Size(253, 25)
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
        Me.tSN.Size = New System.Drawing.Size(216, 25)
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
        'cSN
        '
        Me.cSN.AutoSize = True
        Me.cSN.Checked = True
        Me.cSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cSN.Location = New System.Drawing.Point(7, 275)
        Me.cSN.Name = "cSN"
        Me.cSN.Size = New System.Drawing.Size(92, 17)
        Me.cSN.TabIndex = 83
        Me.cSN.Text = "Serial Number"
        Me.cSN.UseVisualStyleBackColor = True
        Me.cSN.Visible = False
        '
        'frmEditPilihMasuk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(722, 305)
        Me.Controls.Add(Me.cSN)
        Me.Controls.Add(Me.pnSide)
        Me.Controls.Add(Me.tMarkup)
        Me.Controls.Add(Me.tJual)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tBaru)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cxMarkup)
        Me.Controls.Add(Me.tStok)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tQty)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tLama)
        Me.Controls.Add(Me.tNama)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditPilihMasuk"
        Me.Text = "Edit"
        Me.pnSide.ResumeLayout(False)
        Me.pnSide.PerformLayout()
        CType(Me.DGVSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tLama As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tQty As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tTotal As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tStok As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cxMarkup As System.Windows.Forms.CheckBox
    Friend WithEvents tBaru As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tJual As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tMarkup As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents pnSide As System.Windows.Forms.Panel
    Friend WithEvents DGVSN As Aplikasi_Kasir_Grosir_Konter_HP.CustomDGV
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bSN As System.Windows.Forms.Button
    Friend WithEvents tCari As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tSN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cSN As System.Windows.Forms.CheckBox
End Class
