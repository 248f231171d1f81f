<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLaporan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLaporan))
        Me.disp = New System.Windows.Forms.Panel()
        Me.menulain = New System.Windows.Forms.Panel()
        Me.mnKeluar = New System.Windows.Forms.Button()
        Me.mnMasuk = New System.Windows.Forms.Button()
        Me.mnJual = New System.Windows.Forms.Button()
        Me.mnBeli = New System.Windows.Forms.Button()
        Me.menulain.SuspendLayout()
        Me.SuspendLayout()
        '
        'disp
        '
        Me.disp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.disp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.disp.Location = New System.Drawing.Point(138, 0)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(662, 450)
        Me.disp.TabIndex = 10
        '
        'menulain
        '
        Me.menulain.BackColor = System.Drawing.Color.SlateGray
        Me.menulain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.menulain.Controls.Add(Me.mnKeluar)
        Me.menulain.Controls.Add(Me.mnMasuk)
        Me.menulain.Controls.Add(Me.mnJual)
        Me.menulain.Controls.Add(Me.mnBeli)
        Me.menulain.Dock = System.Windows.Forms.DockStyle.Left
        Me.menulain.Location = New System.Drawing.Point(0, 0)
        Me.menulain.Name = "menulain"
        Me.menulain.Size = New System.Drawing.Size(138, 450)
        Me.menulain.TabIndex = 11
        '
        'mnKeluar
        '
        Me.mnKeluar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnKeluar.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnKeluar.FlatAppearance.BorderSize = 0
        Me.mnKeluar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnKeluar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnKeluar.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnKeluar.ForeColor = System.Drawing.Color.White
        Me.mnKeluar.Image = CType(resources.GetObject("mnKeluar.Image"), System.Drawing.Image)
        Me.mnKeluar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnKeluar.Location = New System.Drawing.Point(0, 154)
        Me.mnKeluar.Name = "mnKeluar"
        Me.mnKeluar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnKeluar.Size = New System.Drawing.Size(138, 52)
        Me.mnKeluar.TabIndex = 8
        Me.mnKeluar.Text = "Laporan Stok Keluar"
        Me.mnKeluar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnKeluar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnKeluar.UseVisualStyleBackColor = True
        '
        'mnMasuk
        '
        Me.mnMasuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnMasuk.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnMasuk.FlatAppearance.BorderSize = 0
        Me.mnMasuk.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnMasuk.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnMasuk.ForeColor = System.Drawing.Color.White
        Me.mnMasuk.Image = CType(resources.GetObject("mnMasuk.Image"), System.Drawing.Image)
        Me.mnMasuk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnMasuk.Location = New System.Drawing.Point(0, 104)
        Me.mnMasuk.Name = "mnMasuk"
        Me.mnMasuk.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnMasuk.Size = New System.Drawing.Size(138, 50)
        Me.mnMasuk.TabIndex = 7
        Me.mnMasuk.Text = "Laporan Stok Masuk"
        Me.mnMasuk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnMasuk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnMasuk.UseVisualStyleBackColor = True
        '
        'mnJual
        '
        Me.mnJual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnJual.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnJual.FlatAppearance.BorderSize = 0
        Me.mnJual.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnJual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnJual.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnJual.ForeColor = System.Drawing.Color.White
        Me.mnJual.Image = CType(resources.GetObject("mnJual.Image"), System.Drawing.Image)
        Me.mnJual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnJual.Location = New System.Drawing.Point(0, 53)
        Me.mnJual.Name = "mnJual"
        Me.mnJual.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnJual.Size = New System.Drawing.Size(138, 51)
        Me.mnJual.TabIndex = 3
        Me.mnJual.Text = "Laporan Penjualan"
        Me.mnJual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnJual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnJual.UseVisualStyleBackColor = True
        '
        'mnBeli
        '
        Me.mnBeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnBeli.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnBeli.FlatAppearance.BorderSize = 0
        Me.mnBeli.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnBeli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnBeli.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnBeli.ForeColor = System.Drawing.Color.White
        Me.mnBeli.Image = CType(resources.GetObject("mnBeli.Image"), System.Drawing.Image)
        Me.mnBeli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnBeli.Location = New System.Drawing.Point(0, 0)
        Me.mnBeli.Name = "mnBeli"
        Me.mnBeli.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnBeli.Size = New System.Drawing.Size(138, 53)
        Me.mnBeli.TabIndex = 1
        Me.mnBeli.Text = "Laporan Pembelian"
        Me.mnBeli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnBeli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnBeli.UseVisualStyleBackColor = True
        '
        'frmLaporan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.menulain)
        Me.Name = "frmLaporan"
        Me.Text = "frmLaporan"
        Me.menulain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents disp As System.Windows.Forms.Panel
    Friend WithEvents menulain As System.Windows.Forms.Panel
    Friend WithEvents mnBeli As System.Windows.Forms.Button
    Friend WithEvents mnJual As System.Windows.Forms.Button
    Friend WithEvents mnKeluar As System.Windows.Forms.Button
    Friend WithEvents mnMasuk As System.Windows.Forms.Button
End Class
