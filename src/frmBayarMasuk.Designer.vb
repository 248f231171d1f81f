<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBayarMasuk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBayarMasuk))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tKembali = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tBayar = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.tTotal = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 35)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Total"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 35)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Bayar"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 35)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Kembali"
        '
        'tKembali
        '
        Me.tKembali.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKembali.Location = New System.Drawing.Point(157, 130)
        Me.tKembali.Multiline = True
        Me.tKembali.Name = "tKembali"
        Me.tKembali.ReadOnly = True
        Me.tKembali.Size = New System.Drawing.Size(335, 53)
        Me.tKembali.TabIndex = 3
        Me.tKembali.Text = "0"
        Me.tKembali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tBayar
        '
        Me.tBayar.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBayar.Location = New System.Drawing.Point(157, 71)
        Me.tBayar.Multiline = True
        Me.tBayar.Name = "tBayar"
        Me.tBayar.Size = New System.Drawing.Size(335, 53)
        Me.tBayar.TabIndex = 0
        Me.tBayar.Text = "0"
        Me.tBayar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tTotal
        '
        Me.tTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTotal.Location = New System.Drawing.Point(157, 12)
        Me.tTotal.Multiline = True
        Me.tTotal.Name = "tTotal"
        Me.tTotal.ReadOnly = True
        Me.tTotal.Size = New System.Drawing.Size(335, 53)
        Me.tTotal.TabIndex = 2
        Me.tTotal.Text = "0"
        Me.tTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bBatal
        '
        Me.bBatal.FlatAppearance.BorderSize = 0
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Image = CType(resources.GetObject("bBatal.Image"), System.Drawing.Image)
        Me.bBatal.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBatal.Location = New System.Drawing.Point(211, 189)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(137, 43)
        Me.bBatal.TabIndex = 68
        Me.bBatal.Text = "Batal (Esc)"
        Me.bBatal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Image = CType(resources.GetObject("bSimpan.Image"), System.Drawing.Image)
        Me.bSimpan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSimpan.Location = New System.Drawing.Point(355, 189)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(137, 43)
        Me.bSimpan.TabIndex = 67
        Me.bSimpan.Text = "Simpan (Enter)"
        Me.bSimpan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'frmBayarMasuk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 244)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.tKembali)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tBayar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tTotal)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBayarMasuk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bayar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tTotal As IntTextbox
    Friend WithEvents tBayar As IntTextbox
    Friend WithEvents tKembali As IntTextbox
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
End Class
