<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKreditJual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKreditJual))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cCustomer = New System.Windows.Forms.ComboBox()
        Me.bCustomer = New System.Windows.Forms.Button()
        Me.cTempo = New System.Windows.Forms.ComboBox()
        Me.cxTempo = New System.Windows.Forms.CheckBox()
        Me.lTempo = New System.Windows.Forms.Label()
        Me.tglTempo = New System.Windows.Forms.DateTimePicker()
        Me.tSisa = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tTotal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tBayar = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 19)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Customer"
        '
        'cCustomer
        '
        Me.cCustomer.BackColor = System.Drawing.Color.White
        Me.cCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cCustomer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCustomer.FormattingEnabled = True
        Me.cCustomer.Location = New System.Drawing.Point(133, 15)
        Me.cCustomer.Name = "cCustomer"
        Me.cCustomer.Size = New System.Drawing.Size(197, 25)
        Me.cCustomer.TabIndex = 2
        '
        'bCustomer
        '
        Me.bCustomer.FlatAppearance.BorderSize = 0
        Me.bCustomer.Image = CType(resources.GetObject("bCustomer.Image"), System.Drawing.Image)
        Me.bCustomer.Location = New System.Drawing.Point(336, 15)
        Me.bCustomer.Name = "bCustomer"
        Me.bCustomer.Size = New System.Drawing.Size(31, 27)
        Me.bCustomer.TabIndex = 5
        Me.bCustomer.UseVisualStyleBackColor = True
        '
        'cTempo
        '
        Me.cTempo.BackColor = System.Drawing.Color.White
        Me.cTempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cTempo.Enabled = False
        Me.cTempo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTempo.FormattingEnabled = True
        Me.cTempo.Location = New System.Drawing.Point(133, 51)
        Me.cTempo.Name = "cTempo"
        Me.cTempo.Size = New System.Drawing.Size(234, 25)
        Me.cTempo.TabIndex = 3
        '
        'cxTempo
        '
        Me.cxTempo.AutoSize = True
        Me.cxTempo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cxTempo.Location = New System.Drawing.Point(12, 48)
        Me.cxTempo.Name = "cxTempo"
        Me.cxTempo.Size = New System.Drawing.Size(107, 23)
        Me.cxTempo.TabIndex = 39
        Me.cxTempo.Text = "Jatuh Tempo"
        Me.cxTempo.UseVisualStyleBackColor = True
        '
        'lTempo
        '
        Me.lTempo.AutoSize = True
        Me.lTempo.Enabled = False
        Me.lTempo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTempo.Location = New System.Drawing.Point(24, 82)
        Me.lTempo.Name = "lTempo"
        Me.lTempo.Size = New System.Drawing.Size(57, 19)
        Me.lTempo.TabIndex = 40
        Me.lTempo.Text = "Tanggal"
        '
        'tglTempo
        '
        Me.tglTempo.CalendarFont = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tglTempo.Enabled = False
        Me.tglTempo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tglTempo.Location = New System.Drawing.Point(133, 82)
        Me.tglTempo.Name = "tglTempo"
        Me.tglTempo.Size = New System.Drawing.Size(234, 25)
        Me.tglTempo.TabIndex = 4
        '
        'tSisa
        '
        Me.tSisa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tSisa.Location = New System.Drawing.Point(131, 177)
        Me.tSisa.Name = "tSisa"
        Me.tSisa.ReadOnly = True
        Me.tSisa.Size = New System.Drawing.Size(236, 25)
        Me.tSisa.TabIndex = 66
        Me.tSisa.Text = "0"
        Me.tSisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(26, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 19)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Bayar"
        '
        'tTotal
        '
        Me.tTotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTotal.Location = New System.Drawing.Point(131, 118)
        Me.tTotal.Name = "tTotal"
        Me.tTotal.ReadOnly = True
        Me.tTotal.Size = New System.Drawing.Size(236, 25)
        Me.tTotal.TabIndex = 65
        Me.tTotal.Text = "0"
        Me.tTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 19)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Total Belanja"
        '
        'bBatal
        '
        Me.bBatal.FlatAppearance.BorderSize = 0
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Image = CType(resources.GetObject("bBatal.Image"), System.Drawing.Image)
        Me.bBatal.Location = New System.Drawing.Point(193, 224)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(84, 32)
        Me.bBatal.TabIndex = 69
        Me.bBatal.Text = "Batal"
        Me.bBatal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.Location = New System.Drawing.Point(283, 224)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(84, 32)
        Me.bSimpan.TabIndex = 1
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 19)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Sisa"
        '
        'tBayar
        '
        Me.tBayar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBayar.Location = New System.Drawing.Point(131, 149)
        Me.tBayar.Name = "tBayar"
        Me.tBayar.Size = New System.Drawing.Size(236, 25)
        Me.tBayar.TabIndex = 0
        Me.tBayar.Text = "0"
        Me.tBayar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmKreditJual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tBayar)
        Me.Controls.Add(Me.tSisa)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tTotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.tglTempo)
        Me.Controls.Add(Me.lTempo)
        Me.Controls.Add(Me.cxTempo)
        Me.Controls.Add(Me.cTempo)
        Me.Controls.Add(Me.bCustomer)
        Me.Controls.Add(Me.cCustomer)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmKreditJual"
        Me.Text = "Kredit Penjualan"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents bCustomer As System.Windows.Forms.Button
    Friend WithEvents cTempo As System.Windows.Forms.ComboBox
    Friend WithEvents cxTempo As System.Windows.Forms.CheckBox
    Friend WithEvents lTempo As System.Windows.Forms.Label
    Friend WithEvents tglTempo As System.Windows.Forms.DateTimePicker
    Friend WithEvents tSisa As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tTotal As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tBayar As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
End Class
