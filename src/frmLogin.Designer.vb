<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.lJudul = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tUser = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tPass = New System.Windows.Forms.TextBox()
        Me.bMasuk = New System.Windows.Forms.Button()
        Me.bKeluar = New System.Windows.Forms.Button()
        Me.gDatabase = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tServer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cDatabase = New System.Windows.Forms.ComboBox()
        Me.bPilih = New System.Windows.Forms.Button()
        Me.bHapus = New System.Windows.Forms.Button()
        Me.gDatabase.SuspendLayout()
        Me.SuspendLayout()
        '
        'lJudul
        '
        Me.lJudul.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.lJudul.Dock = System.Windows.Forms.DockStyle.Top
        Me.lJudul.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lJudul.ForeColor = System.Drawing.Color.White
        Me.lJudul.Location = New System.Drawing.Point(0, 0)
        Me.lJudul.Name = "lJudul"
        Me.lJudul.Size = New System.Drawing.Size(344, 45)
        Me.lJudul.TabIndex = 10
        Me.lJudul.Text = "Login"
        Me.lJudul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Username"
        '
        'tUser
        '
        Me.tUser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tUser.Location = New System.Drawing.Point(96, 58)
        Me.tUser.Name = "tUser"
        Me.tUser.Size = New System.Drawing.Size(236, 25)
        Me.tUser.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Password"
        '
        'tPass
        '
        Me.tPass.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPass.Location = New System.Drawing.Point(96, 89)
        Me.tPass.Name = "tPass"
        Me.tPass.Size = New System.Drawing.Size(236, 25)
        Me.tPass.TabIndex = 1
        Me.tPass.UseSystemPasswordChar = True
        '
        'bMasuk
        '
        Me.bMasuk.Location = New System.Drawing.Point(176, 122)
        Me.bMasuk.Name = "bMasuk"
        Me.bMasuk.Size = New System.Drawing.Size(75, 30)
        Me.bMasuk.TabIndex = 2
        Me.bMasuk.Text = "Masuk"
        Me.bMasuk.UseVisualStyleBackColor = True
        '
        'bKeluar
        '
        Me.bKeluar.Location = New System.Drawing.Point(257, 122)
        Me.bKeluar.Name = "bKeluar"
        Me.bKeluar.Size = New System.Drawing.Size(75, 30)
        Me.bKeluar.TabIndex = 3
        Me.bKeluar.Text = "Keluar"
        Me.bKeluar.UseVisualStyleBackColor = True
        '
        'gDatabase
        '
        Me.gDatabase.Controls.Add(Me.Label4)
        Me.gDatabase.Controls.Add(Me.tServer)
        Me.gDatabase.Controls.Add(Me.Label5)
        Me.gDatabase.Controls.Add(Me.cDatabase)
        Me.gDatabase.Controls.Add(Me.bPilih)
        Me.gDatabase.Controls.Add(Me.bHapus)
        Me.gDatabase.Location = New System.Drawing.Point(12, 162)
        Me.gDatabase.Name = "gDatabase"
        Me.gDatabase.Size = New System.Drawing.Size(320, 112)
        Me.gDatabase.TabIndex = 4
        Me.gDatabase.TabStop = False
        Me.gDatabase.Text = "Database"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Server"
        '
        'tServer
        '
        Me.tServer.Location = New System.Drawing.Point(84, 20)
        Me.tServer.Name = "tServer"
        Me.tServer.Size = New System.Drawing.Size(226, 20)
        Me.tServer.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Database"
        '
        'cDatabase
        '
        Me.cDatabase.FormattingEnabled = True
        Me.cDatabase.Location = New System.Drawing.Point(84, 47)
        Me.cDatabase.Name = "cDatabase"
        Me.cDatabase.Size = New System.Drawing.Size(226, 21)
        Me.cDatabase.TabIndex = 1
        '
        'bPilih
        '
        Me.bPilih.Location = New System.Drawing.Point(154, 76)
        Me.bPilih.Name = "bPilih"
        Me.bPilih.Size = New System.Drawing.Size(75, 28)
        Me.bPilih.TabIndex = 2
        Me.bPilih.Text = "Pilih"
        Me.bPilih.UseVisualStyleBackColor = True
        '
        'bHapus
        '
        Me.bHapus.Location = New System.Drawing.Point(235, 76)
        Me.bHapus.Name = "bHapus"
        Me.bHapus.Size = New System.Drawing.Size(75, 28)
        Me.bHapus.TabIndex = 3
        Me.bHapus.Text = "Hapus"
        Me.bHapus.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 286)
        Me.Controls.Add(Me.gDatabase)
        Me.Controls.Add(Me.bKeluar)
        Me.Controls.Add(Me.bMasuk)
        Me.Controls.Add(Me.tPass)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lJudul)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.gDatabase.ResumeLayout(False)
        Me.gDatabase.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lJudul As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tUser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tPass As System.Windows.Forms.TextBox
    Friend WithEvents bMasuk As System.Windows.Forms.Button
    Friend WithEvents bKeluar As System.Windows.Forms.Button
    Friend WithEvents gDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tServer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents bPilih As System.Windows.Forms.Button
    Friend WithEvents bHapus As System.Windows.Forms.Button
End Class
