<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPengaturan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPengaturan))
        Me.disp = New System.Windows.Forms.Panel()
        Me.menulain = New System.Windows.Forms.Panel()
        Me.mnPassword = New System.Windows.Forms.Button()
        Me.mnProfil = New System.Windows.Forms.Button()
        Me.mnDatabase = New System.Windows.Forms.Button()
        Me.mnLevel = New System.Windows.Forms.Button()
        Me.mnAkun = New System.Windows.Forms.Button()
        Me.mnPrinter = New System.Windows.Forms.Button()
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
        Me.menulain.Controls.Add(Me.mnPassword)
        Me.menulain.Controls.Add(Me.mnProfil)
        Me.menulain.Controls.Add(Me.mnDatabase)
        Me.menulain.Controls.Add(Me.mnLevel)
        Me.menulain.Controls.Add(Me.mnAkun)
        Me.menulain.Controls.Add(Me.mnPrinter)
        Me.menulain.Dock = System.Windows.Forms.DockStyle.Left
        Me.menulain.Location = New System.Drawing.Point(0, 0)
        Me.menulain.Name = "menulain"
        Me.menulain.Size = New System.Drawing.Size(138, 450)
        Me.menulain.TabIndex = 11
        '
        'mnPassword
        '
        Me.mnPassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnPassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnPassword.FlatAppearance.BorderSize = 0
        Me.mnPassword.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnPassword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnPassword.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnPassword.ForeColor = System.Drawing.Color.White
        Me.mnPassword.Image = CType(resources.GetObject("mnPassword.Image"), System.Drawing.Image)
        Me.mnPassword.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPassword.Location = New System.Drawing.Point(0, 219)
        Me.mnPassword.Name = "mnPassword"
        Me.mnPassword.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnPassword.Size = New System.Drawing.Size(138, 51)
        Me.mnPassword.TabIndex = 2
        Me.mnPassword.Text = "Ganti Password"
        Me.mnPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPassword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnPassword.UseVisualStyleBackColor = True
        '
        'mnProfil
        '
        Me.mnProfil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnProfil.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnProfil.FlatAppearance.BorderSize = 0
        Me.mnProfil.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnProfil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnProfil.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnProfil.ForeColor = System.Drawing.Color.White
        Me.mnProfil.Image = CType(resources.GetObject("mnProfil.Image"), System.Drawing.Image)
        Me.mnProfil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnProfil.Location = New System.Drawing.Point(0, 177)
        Me.mnProfil.Name = "mnProfil"
        Me.mnProfil.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnProfil.Size = New System.Drawing.Size(138, 42)
        Me.mnProfil.TabIndex = 4
        Me.mnProfil.Text = "Profil"
        Me.mnProfil.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnProfil.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnProfil.UseVisualStyleBackColor = True
        '
        'mnDatabase
        '
        Me.mnDatabase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnDatabase.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnDatabase.FlatAppearance.BorderSize = 0
        Me.mnDatabase.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnDatabase.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnDatabase.ForeColor = System.Drawing.Color.White
        Me.mnDatabase.Image = CType(resources.GetObject("mnDatabase.Image"), System.Drawing.Image)
        Me.mnDatabase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnDatabase.Location = New System.Drawing.Point(0, 126)
        Me.mnDatabase.Name = "mnDatabase"
        Me.mnDatabase.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnDatabase.Size = New System.Drawing.Size(138, 51)
        Me.mnDatabase.TabIndex = 6
        Me.mnDatabase.Text = "Database"
        Me.mnDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnDatabase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnDatabase.UseVisualStyleBackColor = True
        '
        'mnLevel
        '
        Me.mnLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnLevel.FlatAppearance.BorderSize = 0
        Me.mnLevel.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnLevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnLevel.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnLevel.ForeColor = System.Drawing.Color.White
        Me.mnLevel.Image = CType(resources.GetObject("mnLevel.Image"), System.Drawing.Image)
        Me.mnLevel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLevel.Location = New System.Drawing.Point(0, 84)
        Me.mnLevel.Name = "mnLevel"
        Me.mnLevel.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnLevel.Size = New System.Drawing.Size(138, 42)
        Me.mnLevel.TabIndex = 5
        Me.mnLevel.Text = "Level Akses"
        Me.mnLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnLevel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnLevel.UseVisualStyleBackColor = True
        '
        'mnAkun
        '
        Me.mnAkun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnAkun.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnAkun.FlatAppearance.BorderSize = 0
        Me.mnAkun.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnAkun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnAkun.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnAkun.ForeColor = System.Drawing.Color.White
        Me.mnAkun.Image = CType(resources.GetObject("mnAkun.Image"), System.Drawing.Image)
        Me.mnAkun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnAkun.Location = New System.Drawing.Point(0, 42)
        Me.mnAkun.Name = "mnAkun"
        Me.mnAkun.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnAkun.Size = New System.Drawing.Size(138, 42)
        Me.mnAkun.TabIndex = 3
        Me.mnAkun.Text = "Akun"
        Me.mnAkun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnAkun.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnAkun.UseVisualStyleBackColor = True
        '
        'mnPrinter
        '
        Me.mnPrinter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnPrinter.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnPrinter.FlatAppearance.BorderSize = 0
        Me.mnPrinter.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnPrinter.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnPrinter.ForeColor = System.Drawing.Color.White
        Me.mnPrinter.Image = CType(resources.GetObject("mnPrinter.Image"), System.Drawing.Image)
        Me.mnPrinter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPrinter.Location = New System.Drawing.Point(0, 0)
        Me.mnPrinter.Name = "mnPrinter"
        Me.mnPrinter.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnPrinter.Size = New System.Drawing.Size(138, 42)
        Me.mnPrinter.TabIndex = 1
        Me.mnPrinter.Text = "Printer"
        Me.mnPrinter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPrinter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnPrinter.UseVisualStyleBackColor = True
        '
        'frmPengaturan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.menulain)
        Me.Name = "frmPengaturan"
        Me.Text = "frmPengaturan"
        Me.menulain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents disp As System.Windows.Forms.Panel
    Friend WithEvents menulain As System.Windows.Forms.Panel
    Friend WithEvents mnPrinter As System.Windows.Forms.Button
    Friend WithEvents mnPassword As System.Windows.Forms.Button
    Friend WithEvents mnAkun As System.Windows.Forms.Button
    Friend WithEvents mnProfil As System.Windows.Forms.Button
    Friend WithEvents mnLevel As System.Windows.Forms.Button
    Friend WithEvents mnDatabase As System.Windows.Forms.Button
End Class
