<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabase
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
        Me.bImporDB = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'bImporDB
        '
        Me.bImporDB.Location = New System.Drawing.Point(12, 12)
        Me.bImporDB.Name = "bImporDB"
        Me.bImporDB.Size = New System.Drawing.Size(75, 23)
        Me.bImporDB.TabIndex = 0
        Me.bImporDB.Text = "Import Database"
        Me.bImporDB.UseVisualStyleBackColor = True
        '
        'frmDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 264)
        Me.Controls.Add(Me.bImporDB)
        Me.Name = "frmDatabase"
        Me.Text = "frmDatabase"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bImporDB As System.Windows.Forms.Button
End Class
