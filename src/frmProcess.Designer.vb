<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcess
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
        Me.lJudul = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lJudul
        '
        Me.lJudul.BackColor = System.Drawing.Color.Transparent
        Me.lJudul.ForeColor = System.Drawing.Color.White
        Me.lJudul.Location = New System.Drawing.Point(1, 6)
        Me.lJudul.Name = "lJudul"
        Me.lJudul.Size = New System.Drawing.Size(318, 17)
        Me.lJudul.TabIndex = 1
        Me.lJudul.Text = "Membuat Database"
        Me.lJudul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(319, 27)
        Me.Controls.Add(Me.lJudul)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimizeBox = False
        Me.Name = "frmProcess"
        Me.ShowIcon = False
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sedang Memuat"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lJudul As System.Windows.Forms.Label
End Class
