<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAktivasi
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
        Me.tRegistrasi = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tNama = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tAlamat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tKode1 = New System.Windows.Forms.TextBox()
        Me.tKode2 = New System.Windows.Forms.TextBox()
        Me.tKode3 = New System.Windows.Forms.TextBox()
        Me.bAktifkan = New System.Windows.Forms.Button()
        Me.bBatal = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "No. Registrasi"
        '
        'tRegistrasi
        '
        Me.tRegistrasi.Location = New System.Drawing.Point(110, 12)
        Me.tRegistrasi.Name = "tRegistrasi"
        Me.tRegistrasi.Size = New System.Drawing.Size(250, 20)
        Me.tRegistrasi.ReadOnly = True
        Me.tRegistrasi.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nama Usaha"
        '
        'tNama
        '
        Me.tNama.Location = New System.Drawing.Point(110, 42)
        Me.tNama.Name = "tNama"
        Me.tNama.Size = New System.Drawing.Size(250, 20)
        Me.tNama.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Alamat Usaha"
        '
        'tAlamat
        '
        Me.tAlamat.Location = New System.Drawing.Point(110, 72)
        Me.tAlamat.Name = "tAlamat"
        Me.tAlamat.Size = New System.Drawing.Size(250, 20)
        Me.tAlamat.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Kode Aktifasi"
        '
        'tKode1
        '
        Me.tKode1.Location = New System.Drawing.Point(110, 102)
        Me.tKode1.Name = "tKode1"
        Me.tKode1.Size = New System.Drawing.Size(78, 20)
        Me.tKode1.TabIndex = 3
        '
        'tKode2
        '
        Me.tKode2.Location = New System.Drawing.Point(196, 102)
        Me.tKode2.Name = "tKode2"
        Me.tKode2.Size = New System.Drawing.Size(78, 20)
        Me.tKode2.TabIndex = 4
        '
        'tKode3
        '
        Me.tKode3.Location = New System.Drawing.Point(282, 102)
        Me.tKode3.Name = "tKode3"
        Me.tKode3.Size = New System.Drawing.Size(78, 20)
        Me.tKode3.TabIndex = 5
        '
        'bAktifkan
        '
        Me.bAktifkan.Location = New System.Drawing.Point(174, 136)
        Me.bAktifkan.Name = "bAktifkan"
        Me.bAktifkan.Size = New System.Drawing.Size(90, 30)
        Me.bAktifkan.Text = "Aktifkan"
        Me.bAktifkan.UseVisualStyleBackColor = True
        Me.bAktifkan.TabIndex = 6
        '
        'bBatal
        '
        Me.bBatal.Location = New System.Drawing.Point(270, 136)
        Me.bBatal.Name = "bBatal"
        Me.bBatal.Size = New System.Drawing.Size(90, 30)
        Me.bBatal.Text = "Batal"
        Me.bBatal.UseVisualStyleBackColor = True
        Me.bBatal.TabIndex = 7
        '
        'frmAktivasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 178)
        Me.Controls.Add(Me.bBatal)
        Me.Controls.Add(Me.bAktifkan)
        Me.Controls.Add(Me.tKode3)
        Me.Controls.Add(Me.tKode2)
        Me.Controls.Add(Me.tKode1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tAlamat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tNama)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tRegistrasi)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAktivasi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aktifasi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tRegistrasi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tNama As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tAlamat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tKode1 As System.Windows.Forms.TextBox
    Friend WithEvents tKode2 As System.Windows.Forms.TextBox
    Friend WithEvents tKode3 As System.Windows.Forms.TextBox
    Friend WithEvents bAktifkan As System.Windows.Forms.Button
    Friend WithEvents bBatal As System.Windows.Forms.Button
End Class
