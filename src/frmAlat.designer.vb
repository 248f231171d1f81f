<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlat))
        Me.disp = New System.Windows.Forms.Panel
        Me.menulain = New System.Windows.Forms.Panel
        Me.mnDaftar = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.mnCetakBarcode = New System.Windows.Forms.Button
        Me.mnCetakStok = New System.Windows.Forms.Button
        Me.menulain.SuspendLayout()
        Me.SuspendLayout()
        '
        'disp
        '
        Me.disp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.disp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.disp.Location = New System.Drawing.Point(162, 0)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(638, 450)
        Me.disp.TabIndex = 10
        '
        'menulain
        '
        Me.menulain.BackColor = System.Drawing.Color.SlateGray
        Me.menulain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.menulain.Controls.Add(Me.mnDaftar)
        Me.menulain.Controls.Add(Me.Button1)
        Me.menulain.Controls.Add(Me.mnCetakBarcode)
        Me.menulain.Controls.Add(Me.mnCetakStok)
        Me.menulain.Dock = System.Windows.Forms.DockStyle.Left
        Me.menulain.Location = New System.Drawing.Point(0, 0)
        Me.menulain.Name = "menulain"
        Me.menulain.Size = New System.Drawing.Size(162, 450)
        Me.menulain.TabIndex = 11
        '
        'mnDaftar
        '
        Me.mnDaftar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnDaftar.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnDaftar.FlatAppearance.BorderSize = 0
        Me.mnDaftar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnDaftar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnDaftar.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnDaftar.ForeColor = System.Drawing.Color.White
        Me.mnDaftar.Image = CType(resources.GetObject("mnDaftar.Image"), System.Drawing.Image)
        Me.mnDaftar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnDaftar.Location = New System.Drawing.Point(0, 146)
        Me.mnDaftar.Name = "mnDaftar"
        Me.mnDaftar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnDaftar.Size = New System.Drawing.Size(162, 71)
        Me.mnDaftar.TabIndex = 5
        Me.mnDaftar.Text = "Cetak Daftar Harga Produk"
        Me.mnDaftar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnDaftar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnDaftar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 87)
        Me.Button1.Name = "Button1"
        Me.Button1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Button1.Size = New System.Drawing.Size(162, 59)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Cetak Label Harga Display"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'mnCetakBarcode
        '
        Me.mnCetakBarcode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnCetakBarcode.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnCetakBarcode.FlatAppearance.BorderSize = 0
        Me.mnCetakBarcode.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnCetakBarcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnCetakBarcode.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnCetakBarcode.ForeColor = System.Drawing.Color.White
        Me.mnCetakBarcode.Image = CType(resources.GetObject("mnCetakBarcode.Image"), System.Drawing.Image)
        Me.mnCetakBarcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCetakBarcode.Location = New System.Drawing.Point(0, 45)
        Me.mnCetakBarcode.Name = "mnCetakBarcode"
        Me.mnCetakBarcode.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnCetakBarcode.Size = New System.Drawing.Size(162, 42)
        Me.mnCetakBarcode.TabIndex = 3
        Me.mnCetakBarcode.Text = "Cetak Barcode"
        Me.mnCetakBarcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCetakBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnCetakBarcode.UseVisualStyleBackColor = True
        '
        'mnCetakStok
        '
        Me.mnCetakStok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnCetakStok.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnCetakStok.FlatAppearance.BorderSize = 0
        Me.mnCetakStok.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnCetakStok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnCetakStok.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnCetakStok.ForeColor = System.Drawing.Color.White
        Me.mnCetakStok.Image = CType(resources.GetObject("mnCetakStok.Image"), System.Drawing.Image)
        Me.mnCetakStok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCetakStok.Location = New System.Drawing.Point(0, 0)
        Me.mnCetakStok.Name = "mnCetakStok"
        Me.mnCetakStok.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnCetakStok.Size = New System.Drawing.Size(162, 45)
        Me.mnCetakStok.TabIndex = 1
        Me.mnCetakStok.Text = "Cetak Stok"
        Me.mnCetakStok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCetakStok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnCetakStok.UseVisualStyleBackColor = True
        '
        'frmAlat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.menulain)
        Me.Name = "frmAlat"
        Me.Text = "frmAlat"
        Me.menulain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents disp As System.Windows.Forms.Panel
    Friend WithEvents menulain As System.Windows.Forms.Panel
    Friend WithEvents mnCetakStok As System.Windows.Forms.Button
    Friend WithEvents mnCetakBarcode As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents mnDaftar As System.Windows.Forms.Button
End Class
