<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKetPulsa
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tSaldo = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tNominal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tJual = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tTotal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tNomer = New System.Windows.Forms.TextBox()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 19)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Nama Pulsa"
        '
        'tNama
        '
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(120, 12)
        Me.tNama.Name = "tNama"
        Me.tNama.ReadOnly = True
        Me.tNama.Size = New System.Drawing.Size(228, 25)
        Me.tNama.TabIndex = 20
        Me.tNama.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 19)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Saldo"
        '
        'tSaldo
        '
        Me.tSaldo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tSaldo.Location = New System.Drawing.Point(120, 43)
        Me.tSaldo.Name = "tSaldo"
        Me.tSaldo.ReadOnly = True
        Me.tSaldo.Size = New System.Drawing.Size(228, 25)
        Me.tSaldo.TabIndex = 21
        Me.tSaldo.TabStop = False
        Me.tSaldo.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 19)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Nominal"
        '
        'tNominal
        '
        Me.tNominal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNominal.Location = New System.Drawing.Point(120, 74)
        Me.tNominal.Name = "tNominal"
        Me.tNominal.ReadOnly = True
        Me.tNominal.Size = New System.Drawing.Size(228, 25)
        Me.tNominal.TabIndex = 22
        Me.tNominal.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 19)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Harga Jual"
        '
        'tJual
        '
        Me.tJual.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tJual.Location = New System.Drawing.Point(120, 105)
        Me.tJual.Name = "tJual"
        Me.tJual.ReadOnly = True
        Me.tJual.Size = New System.Drawing.Size(228, 25)
        Me.tJual.TabIndex = 23
        Me.tJual.TabStop = False
        Me.tJual.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 19)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Total"
        '
        'tTotal
        '
        Me.tTotal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTotal.Location = New System.Drawing.Point(120, 136)
        Me.tTotal.Name = "tTotal"
        Me.tTotal.ReadOnly = True
        Me.tTotal.Size = New System.Drawing.Size(228, 25)
        Me.tTotal.TabIndex = 24
        Me.tTotal.TabStop = False
        Me.tTotal.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 19)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Nomer Tujuan"
        '
        'tNomer
        '
        Me.tNomer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNomer.Location = New System.Drawing.Point(120, 167)
        Me.tNomer.Name = "tNomer"
        Me.tNomer.Size = New System.Drawing.Size(228, 25)
        Me.tNomer.TabIndex = 0
        '
        'bBatal
        '
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Location = New System.Drawing.Point(174, 204)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(84, 32)
        Me.bBatal.TabIndex = 2
        Me.bBatal.Text = "Batal"
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Location = New System.Drawing.Point(264, 204)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(84, 32)
        Me.bSimpan.TabIndex = 1
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'frmKetPulsa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bBatal
        Me.ClientSize = New System.Drawing.Size(360, 248)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tNama)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tSaldo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tNominal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tJual)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tNomer)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bSimpan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmKetPulsa"
        Me.Text = "Jual Pulsa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tSaldo As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tNominal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tJual As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tTotal As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tNomer As System.Windows.Forms.TextBox
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
End Class
