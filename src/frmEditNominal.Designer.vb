<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditNominal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditNominal))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cJenis = New System.Windows.Forms.ComboBox()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.tJual = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tModal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tNominal = New System.Windows.Forms.TextBox()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 19)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "Jenis"
        '
        'cJenis
        '
        Me.cJenis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cJenis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cJenis.BackColor = System.Drawing.Color.White
        Me.cJenis.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cJenis.FormattingEnabled = True
        Me.cJenis.Location = New System.Drawing.Point(100, 39)
        Me.cJenis.Name = "cJenis"
        Me.cJenis.Size = New System.Drawing.Size(237, 25)
        Me.cJenis.TabIndex = 0
        '
        'bBatal
        '
        Me.bBatal.FlatAppearance.BorderSize = 0
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Image = CType(resources.GetObject("bBatal.Image"), System.Drawing.Image)
        Me.bBatal.Location = New System.Drawing.Point(163, 167)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(84, 32)
        Me.bBatal.TabIndex = 6
        Me.bBatal.Text = "Batal"
        Me.bBatal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.Location = New System.Drawing.Point(253, 167)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(84, 32)
        Me.bSimpan.TabIndex = 4
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'tJual
        '
        Me.tJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tJual.Location = New System.Drawing.Point(100, 126)
        Me.tJual.Name = "tJual"
        Me.tJual.Size = New System.Drawing.Size(237, 25)
        Me.tJual.TabIndex = 3
        Me.tJual.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 19)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Harga Jual"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 19)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Nominal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 19)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Nama Pulsa"
        '
        'tModal
        '
        Me.tModal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tModal.Location = New System.Drawing.Point(100, 97)
        Me.tModal.Name = "tModal"
        Me.tModal.Size = New System.Drawing.Size(237, 25)
        Me.tModal.TabIndex = 2
        Me.tModal.Text = "0"
        '
        'tNominal
        '
        Me.tNominal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNominal.Location = New System.Drawing.Point(100, 68)
        Me.tNominal.Name = "tNominal"
        Me.tNominal.Size = New System.Drawing.Size(237, 25)
        Me.tNominal.TabIndex = 1
        '
        'tNama
        '
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(100, 10)
        Me.tNama.Name = "tNama"
        Me.tNama.ReadOnly = True
        Me.tNama.Size = New System.Drawing.Size(237, 25)
        Me.tNama.TabIndex = 7
        Me.tNama.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 19)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Modal Min"
        '
        'frmEditNominal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 219)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cJenis)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.tJual)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tModal)
        Me.Controls.Add(Me.tNominal)
        Me.Controls.Add(Me.tNama)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmEditNominal"
        Me.Text = "Edit Nominal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cJenis As System.Windows.Forms.ComboBox
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
    Friend WithEvents tJual As IntTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tModal As IntTextbox
    Friend WithEvents tNominal As System.Windows.Forms.TextBox
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
