<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnPengaturan = New System.Windows.Forms.Button()
        Me.mnTransaksi = New System.Windows.Forms.Button()
        Me.mnLaporan = New System.Windows.Forms.Button()
        Me.menuside = New System.Windows.Forms.Panel()
        Me.mnAlat = New System.Windows.Forms.Button()
        Me.mnLogOut = New System.Windows.Forms.Button()
        Me.mnMaster = New System.Windows.Forms.Button()
        Me.judul = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Nav = New System.Windows.Forms.PictureBox()
        Me.display = New System.Windows.Forms.Panel()
        Me.menuside.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Nav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnPengaturan
        '
        Me.mnPengaturan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnPengaturan.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnPengaturan.FlatAppearance.BorderSize = 0
        Me.mnPengaturan.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnPengaturan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnPengaturan.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnPengaturan.ForeColor = System.Drawing.Color.White
        Me.mnPengaturan.Image = CType(resources.GetObject("mnPengaturan.Image"), System.Drawing.Image)
        Me.mnPengaturan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPengaturan.Location = New System.Drawing.Point(0, 168)
        Me.mnPengaturan.Name = "mnPengaturan"
        Me.mnPengaturan.Padding = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.mnPengaturan.Size = New System.Drawing.Size(163, 40)
        Me.mnPengaturan.TabIndex = 6
        Me.mnPengaturan.Text = "  Pengaturan"
        Me.mnPengaturan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPengaturan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnPengaturan.UseVisualStyleBackColor = True
        '
        'mnTransaksi
        '
        Me.mnTransaksi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnTransaksi.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnTransaksi.FlatAppearance.BorderSize = 0
        Me.mnTransaksi.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnTransaksi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnTransaksi.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnTransaksi.ForeColor = System.Drawing.Color.White
        Me.mnTransaksi.Image = CType(resources.GetObject("mnTransaksi.Image"), System.Drawing.Image)
        Me.mnTransaksi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnTransaksi.Location = New System.Drawing.Point(0, 42)
        Me.mnTransaksi.Name = "mnTransaksi"
        Me.mnTransaksi.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnTransaksi.Size = New System.Drawing.Size(163, 42)
        Me.mnTransaksi.TabIndex = 3
        Me.mnTransaksi.Text = "   Transaksi"
        Me.mnTransaksi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnTransaksi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnTransaksi.UseVisualStyleBackColor = True
        '
        'mnLaporan
        '
        Me.mnLaporan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnLaporan.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnLaporan.FlatAppearance.BorderSize = 0
        Me.mnLaporan.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnLaporan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnLaporan.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnLaporan.ForeColor = System.Drawing.Color.White
        Me.mnLaporan.Image = CType(resources.GetObject("mnLaporan.Image"), System.Drawing.Image)
        Me.mnLaporan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLaporan.Location = New System.Drawing.Point(0, 84)
        Me.mnLaporan.Name = "mnLaporan"
        Me.mnLaporan.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnLaporan.Size = New System.Drawing.Size(163, 42)
        Me.mnLaporan.TabIndex = 4
        Me.mnLaporan.Text = " Laporan"
        Me.mnLaporan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLaporan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnLaporan.UseVisualStyleBackColor = True
        '
        'menuside
        '
        Me.menuside.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.menuside.Controls.Add(Me.mnPengaturan)
        Me.menuside.Controls.Add(Me.mnAlat)
        Me.menuside.Controls.Add(Me.mnLogOut)
        Me.menuside.Controls.Add(Me.mnLaporan)
        Me.menuside.Controls.Add(Me.mnTransaksi)
        Me.menuside.Controls.Add(Me.mnMaster)
        Me.menuside.Dock = System.Windows.Forms.DockStyle.Left
        Me.menuside.Location = New System.Drawing.Point(0, 33)
        Me.menuside.Name = "menuside"
        Me.menuside.Size = New System.Drawing.Size(163, 360)
        Me.menuside.TabIndex = 6
        '
        'mnAlat
        '
        Me.mnAlat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnAlat.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnAlat.FlatAppearance.BorderSize = 0
        Me.mnAlat.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnAlat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnAlat.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnAlat.ForeColor = System.Drawing.Color.White
        Me.mnAlat.Image = CType(resources.GetObject("mnAlat.Image"), System.Drawing.Image)
        Me.mnAlat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnAlat.Location = New System.Drawing.Point(0, 126)
        Me.mnAlat.Name = "mnAlat"
        Me.mnAlat.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnAlat.Size = New System.Drawing.Size(163, 42)
        Me.mnAlat.TabIndex = 8
        Me.mnAlat.Text = " Alat"
        Me.mnAlat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnAlat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnAlat.UseVisualStyleBackColor = True
        '
        'mnLogOut
        '
        Me.mnLogOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnLogOut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mnLogOut.FlatAppearance.BorderSize = 0
        Me.mnLogOut.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnLogOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnLogOut.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnLogOut.ForeColor = System.Drawing.Color.White
        Me.mnLogOut.Image = CType(resources.GetObject("mnLogOut.Image"), System.Drawing.Image)
        Me.mnLogOut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLogOut.Location = New System.Drawing.Point(0, 318)
        Me.mnLogOut.Name = "mnLogOut"
        Me.mnLogOut.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnLogOut.Size = New System.Drawing.Size(163, 42)
        Me.mnLogOut.TabIndex = 7
        Me.mnLogOut.Text = "  Log Out"
        Me.mnLogOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLogOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnLogOut.UseVisualStyleBackColor = True
        '
        'mnMaster
        '
        Me.mnMaster.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnMaster.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnMaster.FlatAppearance.BorderSize = 0
        Me.mnMaster.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnMaster.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnMaster.ForeColor = System.Drawing.Color.White
        Me.mnMaster.Image = CType(resources.GetObject("mnMaster.Image"), System.Drawing.Image)
        Me.mnMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnMaster.Location = New System.Drawing.Point(0, 0)
        Me.mnMaster.Name = "mnMaster"
        Me.mnMaster.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnMaster.Size = New System.Drawing.Size(163, 42)
        Me.mnMaster.TabIndex = 0
        Me.mnMaster.Text = " Master"
        Me.mnMaster.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnMaster.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnMaster.UseVisualStyleBackColor = True
        '
        'judul
        '
        Me.judul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.judul.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.judul.ForeColor = System.Drawing.Color.White
        Me.judul.Location = New System.Drawing.Point(50, 3)
        Me.judul.Name = "judul"
        Me.judul.Size = New System.Drawing.Size(801, 27)
        Me.judul.TabIndex = 0
        Me.judul.Text = "Selamat Datang di Aplikasi Kasir V3"
        Me.judul.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Panel2.Controls.Add(Me.judul)
        Me.Panel2.Controls.Add(Me.Nav)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(854, 33)
        Me.Panel2.TabIndex = 7
        '
        'Nav
        '
        Me.Nav.BackgroundImage = CType(resources.GetObject("Nav.BackgroundImage"), System.Drawing.Image)
        Me.Nav.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Nav.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Nav.Dock = System.Windows.Forms.DockStyle.Left
        Me.Nav.ErrorImage = CType(resources.GetObject("Nav.ErrorImage"), System.Drawing.Image)
        Me.Nav.InitialImage = CType(resources.GetObject("Nav.InitialImage"), System.Drawing.Image)
        Me.Nav.Location = New System.Drawing.Point(3, 3)
        Me.Nav.Name = "Nav"
        Me.Nav.Padding = New System.Windows.Forms.Padding(3)
        Me.Nav.Size = New System.Drawing.Size(47, 27)
        Me.Nav.TabIndex = 1
        Me.Nav.TabStop = False
        '
        'display
        '
        Me.display.BackColor = System.Drawing.SystemColors.Control
        Me.display.Dock = System.Windows.Forms.DockStyle.Fill
        Me.display.Location = New System.Drawing.Point(163, 33)
        Me.display.Margin = New System.Windows.Forms.Padding(5)
        Me.display.Name = "display"
        Me.display.Size = New System.Drawing.Size(691, 360)
        Me.display.TabIndex = 8
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 393)
        Me.Controls.Add(Me.display)
        Me.Controls.Add(Me.menuside)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.menuside.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.Nav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnPengaturan As System.Windows.Forms.Button
    Friend WithEvents mnTransaksi As System.Windows.Forms.Button
    Friend WithEvents mnLaporan As System.Windows.Forms.Button
    Friend WithEvents menuside As System.Windows.Forms.Panel
    Friend WithEvents mnMaster As System.Windows.Forms.Button
    Friend WithEvents judul As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents display As System.Windows.Forms.Panel
    Friend WithEvents Nav As System.Windows.Forms.PictureBox
    Friend WithEvents mnLogOut As System.Windows.Forms.Button
    Friend WithEvents mnAlat As System.Windows.Forms.Button
End Class
