<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPulsa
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
        Me.bBatal = New System.Windows.Forms.Button()
        Me.bSimpan = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 19)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Nama Pulsa"
        '
        'tNama
        '
        Me.tNama.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tNama.Location = New System.Drawing.Point(102, 9)
        Me.tNama.Name = "tNama"
        Me.tNama.Size = New System.Drawing.Size(237, 25)
        Me.tNama.TabIndex = 0
        '
        'bBatal
        '
        Me.bBatal.FlatAppearance.BorderSize = 0
        Me.bBatal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBatal.Location = New System.Drawing.Point(169, 40)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(84, 32)
        Me.bBatal.TabIndex = 2
        Me.bBatal.Text = "Batal"
        Me.bBatal.UseVisualStyleBackColor = True
        '
        'bSimpan
        '
        Me.bSimpan.FlatAppearance.BorderSize = 0
        Me.bSimpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpan.Location = New System.Drawing.Point(255, 40)
        Me.bSimpan.Name = "bSimpan"
        Me.bSimpan.Size = New System.Drawing.Size(84, 32)
        Me.bSimpan.TabIndex = 1
        Me.bSimpan.Text = "Simpan"
        Me.bSimpan.UseVisualStyleBackColor = True
        '
        'frmEditPulsa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 84)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bSimpan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tNama)
        Me.Name = "frmEditPulsa"
        Me.Text = "Edit Pulsa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents bBatal As System.Windows.Forms.Button
    Friend WithEvents bSimpan As System.Windows.Forms.Button
End Class
