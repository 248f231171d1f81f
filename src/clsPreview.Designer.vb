<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsPreview
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(clsPreview))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cZoom = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bRefresh = New System.Windows.Forms.Button
        Me.bZoomIn = New System.Windows.Forms.Button
        Me.bZoomOut = New System.Windows.Forms.Button
        Me.cPage = New System.Windows.Forms.ComboBox
        Me.lPage = New System.Windows.Forms.Label
        Me.bNext = New System.Windows.Forms.Button
        Me.bPrev = New System.Windows.Forms.Button
        Me.bPrint = New System.Windows.Forms.Button
        Me.Pv = New System.Windows.Forms.PrintPreviewControl
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(293, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Zoom"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(85, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Page"
        '
        'cZoom
        '
        Me.cZoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cZoom.FormattingEnabled = True
        Me.cZoom.Items.AddRange(New Object() {"25%", "50%", "75%", "100%", "125%", "150%", "175%", "200%"})
        Me.cZoom.Location = New System.Drawing.Point(379, 6)
        Me.cZoom.Name = "cZoom"
        Me.cZoom.Size = New System.Drawing.Size(64, 26)
        Me.cZoom.TabIndex = 7
        Me.cZoom.Text = "100%"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Panel1.Controls.Add(Me.bRefresh)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cZoom)
        Me.Panel1.Controls.Add(Me.bZoomIn)
        Me.Panel1.Controls.Add(Me.bZoomOut)
        Me.Panel1.Controls.Add(Me.cPage)
        Me.Panel1.Controls.Add(Me.lPage)
        Me.Panel1.Controls.Add(Me.bNext)
        Me.Panel1.Controls.Add(Me.bPrev)
        Me.Panel1.Controls.Add(Me.bPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(959, 37)
        Me.Panel1.TabIndex = 2
        '
        'bRefresh
        '
        Me.bRefresh.Image = CType(resources.GetObject("bRefresh.Image"), System.Drawing.Image)
        Me.bRefresh.Location = New System.Drawing.Point(478, 5)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(30, 28)
        Me.bRefresh.TabIndex = 10
        Me.bRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRefresh.UseVisualStyleBackColor = True
        '
        'bZoomIn
        '
        Me.bZoomIn.Image = CType(resources.GetObject("bZoomIn.Image"), System.Drawing.Image)
        Me.bZoomIn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bZoomIn.Location = New System.Drawing.Point(448, 5)
        Me.bZoomIn.Name = "bZoomIn"
        Me.bZoomIn.Size = New System.Drawing.Size(24, 28)
        Me.bZoomIn.TabIndex = 6
        Me.bZoomIn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bZoomIn.UseVisualStyleBackColor = True
        '
        'bZoomOut
        '
        Me.bZoomOut.Image = CType(resources.GetObject("bZoomOut.Image"), System.Drawing.Image)
        Me.bZoomOut.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bZoomOut.Location = New System.Drawing.Point(349, 5)
        Me.bZoomOut.Name = "bZoomOut"
        Me.bZoomOut.Size = New System.Drawing.Size(24, 28)
        Me.bZoomOut.TabIndex = 5
        Me.bZoomOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bZoomOut.UseVisualStyleBackColor = True
        '
        'cPage
        '
        Me.cPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPage.FormattingEnabled = True
        Me.cPage.Location = New System.Drawing.Point(163, 5)
        Me.cPage.Name = "cPage"
        Me.cPage.Size = New System.Drawing.Size(55, 26)
        Me.cPage.TabIndex = 3
        '
        'lPage
        '
        Me.lPage.AutoSize = True
        Me.lPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPage.ForeColor = System.Drawing.Color.White
        Me.lPage.Location = New System.Drawing.Point(217, 7)
        Me.lPage.Name = "lPage"
        Me.lPage.Size = New System.Drawing.Size(35, 20)
        Me.lPage.TabIndex = 4
        Me.lPage.Text = "/ 99"
        '
        'bNext
        '
        Me.bNext.Image = CType(resources.GetObject("bNext.Image"), System.Drawing.Image)
        Me.bNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bNext.Location = New System.Drawing.Point(258, 4)
        Me.bNext.Name = "bNext"
        Me.bNext.Size = New System.Drawing.Size(24, 28)
        Me.bNext.TabIndex = 2
        Me.bNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bNext.UseVisualStyleBackColor = True
        '
        'bPrev
        '
        Me.bPrev.Image = CType(resources.GetObject("bPrev.Image"), System.Drawing.Image)
        Me.bPrev.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bPrev.Location = New System.Drawing.Point(133, 4)
        Me.bPrev.Name = "bPrev"
        Me.bPrev.Size = New System.Drawing.Size(24, 28)
        Me.bPrev.TabIndex = 1
        Me.bPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrev.UseVisualStyleBackColor = True
        '
        'bPrint
        '
        Me.bPrint.ForeColor = System.Drawing.Color.Black
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bPrint.Location = New System.Drawing.Point(4, 4)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(75, 28)
        Me.bPrint.TabIndex = 0
        Me.bPrint.Text = "Cetak"
        Me.bPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPrint.UseVisualStyleBackColor = True
        '
        'Pv
        '
        Me.Pv.AutoZoom = False
        Me.Pv.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.Pv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pv.Location = New System.Drawing.Point(0, 37)
        Me.Pv.Name = "Pv"
        Me.Pv.Size = New System.Drawing.Size(959, 381)
        Me.Pv.TabIndex = 3
        Me.Pv.Zoom = 1
        '
        'clsPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pv)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "clsPreview"
        Me.Size = New System.Drawing.Size(959, 418)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cZoom As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bZoomIn As System.Windows.Forms.Button
    Friend WithEvents bZoomOut As System.Windows.Forms.Button
    Friend WithEvents cPage As System.Windows.Forms.ComboBox
    Friend WithEvents lPage As System.Windows.Forms.Label
    Friend WithEvents bNext As System.Windows.Forms.Button
    Friend WithEvents bPrev As System.Windows.Forms.Button
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents Pv As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents bRefresh As System.Windows.Forms.Button

End Class
