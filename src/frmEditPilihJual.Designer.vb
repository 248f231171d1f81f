<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPilihJual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditPilihJual))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tTotal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tQty = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tDiskon = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tJual = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tStok = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cLevel = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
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
        Me.tNama.Location = New System.Drawing.Point(121, 12)
        Me.tNama.Name = "tNama"
        Me.tNama.ReadOnly = True
        Me.tNama.Size = New System.Drawing.Size(228, 25)
        Me.tNama.TabIndex = 4
        Me.tNama.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Harga Jual"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 19)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Diskon ( Rp )"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 19)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Qty"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 19)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Total"
        '
        'tTotal
        '
        Me.tTotal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTotal.Location = New System.Drawing.Point(121, 194)
        Me.tTotal.Name = "tTotal"
        Me.tTotal.ReadOnly = True
        Me.tTotal.Size = New System.Drawing.Size(228, 25)
        Me.tTotal.TabIndex = 3
        Me.tTotal.TabStop = False
        Me.tTotal.Text = "0"
        '
        'tQty
        '
        Me.tQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tQty.Location = New System.Drawing.Point(120, 163)
        Me.tQty.Name = "tQty"
        Me.tQty.Size = New System.Drawing.Size(228, 25)
        Me.tQty.TabIndex = 0
        Me.tQty.Text = "0"
        '
        'tDiskon
        '
        Me.tDiskon.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tDiskon.Location = New System.Drawing.Point(121, 132)
        Me.tDiskon.Name = "tDiskon"
        Me.tDiskon.Size = New System.Drawing.Size(228, 25)
        Me.tDiskon.TabIndex = 3
        Me.tDiskon.Text = "0"
        '
        'tJual
        '
        Me.tJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tJual.Location = New System.Drawing.Point(121, 101)
        Me.tJual.Name = "tJual"
        Me.tJual.Size = New System.Drawing.Size(228, 25)
        Me.tJual.TabIndex = 2
        Me.tJual.Text = "0"
        '
        'tStok
        '
        Me.tStok.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tStok.Location = New System.Drawing.Point(121, 43)
        Me.tStok.Name = "tStok"
        Me.tStok.ReadOnly = True
        Me.tStok.Size = New System.Drawing.Size(228, 25)
        Me.tStok.TabIndex = 75
        Me.tStok.TabStop = False
        Me.tStok.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Sisa Stok"
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(207, 225)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(142, 37)
        Me.bSimpan.TabIndex = 1
        Me.bSimpan.Text = "Selesai"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 19)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Level Harga"
        '
        'cLevel
        '
        Me.cLevel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cLevel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cLevel.BackColor = System.Drawing.Color.White
        Me.cLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cLevel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cLevel.FormattingEnabled = True
        Me.cLevel.Items.AddRange(New Object() {"Umum", "Grosir 1", "Grosir 2"})
        Me.cLevel.Location = New System.Drawing.Point(120, 72)
        Me.cLevel.Name = "cLevel"
        Me.cLevel.Size = New System.Drawing.Size(228, 25)
        Me.cLevel.TabIndex = 80
        '
        'frmEditPilihJual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 269)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cLevel)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.tStok)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tQty)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tDiskon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tJual)
        Me.Controls.Add(Me.tNama)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditPilihJual"
        Me.Text = "Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tJual As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tDiskon As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tQty As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tTotal As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tStok As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cLevel As System.Windows.Forms.ComboBox
End Class
