<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.mnCustomer = New System.Windows.Forms.Button()
        Me.disp = New System.Windows.Forms.Panel()
        Me.mnSupplier = New System.Windows.Forms.Button()
        Me.menulain = New System.Windows.Forms.Panel()
        Me.mnPulsa = New System.Windows.Forms.Button()
        Me.bVendor = New System.Windows.Forms.Button()
        Me.bKategori = New System.Windows.Forms.Button()
        Me.mnProduk = New System.Windows.Forms.Button()
        Me.menulain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnCustomer
        '
        Me.mnCustomer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnCustomer.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnCustomer.FlatAppearance.BorderSize = 0
        Me.mnCustomer.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnCustomer.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnCustomer.ForeColor = System.Drawing.Color.White
        Me.mnCustomer.Image = CType(resources.GetObject("mnCustomer.Image"), System.Drawing.Image)
        Me.mnCustomer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCustomer.Location = New System.Drawing.Point(0, 84)
        Me.mnCustomer.Name = "mnCustomer"
        Me.mnCustomer.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnCustomer.Size = New System.Drawing.Size(124, 42)
        Me.mnCustomer.TabIndex = 3
        Me.mnCustomer.Text = "Customer"
        Me.mnCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnCustomer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnCustomer.UseVisualStyleBackColor = True
        '
        'disp
        '
        Me.disp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.disp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.disp.Location = New System.Drawing.Point(124, 0)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(765, 423)
        Me.disp.TabIndex = 6
        '
        'mnSupplier
        '
        Me.mnSupplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnSupplier.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnSupplier.FlatAppearance.BorderSize = 0
        Me.mnSupplier.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnSupplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnSupplier.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnSupplier.ForeColor = System.Drawing.Color.White
        Me.mnSupplier.Image = CType(resources.GetObject("mnSupplier.Image"), System.Drawing.Image)
        Me.mnSupplier.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnSupplier.Location = New System.Drawing.Point(0, 42)
        Me.mnSupplier.Name = "mnSupplier"
        Me.mnSupplier.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnSupplier.Size = New System.Drawing.Size(124, 42)
        Me.mnSupplier.TabIndex = 2
        Me.mnSupplier.Text = "Supplier"
        Me.mnSupplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnSupplier.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnSupplier.UseVisualStyleBackColor = True
        '
        'menulain
        '
        Me.menulain.BackColor = System.Drawing.Color.SlateGray
        Me.menulain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.menulain.Controls.Add(Me.mnPulsa)
        Me.menulain.Controls.Add(Me.bVendor)
        Me.menulain.Controls.Add(Me.bKategori)
        Me.menulain.Controls.Add(Me.mnCustomer)
        Me.menulain.Controls.Add(Me.mnSupplier)
        Me.menulain.Controls.Add(Me.mnProduk)
        Me.menulain.Dock = System.Windows.Forms.DockStyle.Left
        Me.menulain.Location = New System.Drawing.Point(0, 0)
        Me.menulain.Name = "menulain"
        Me.menulain.Size = New System.Drawing.Size(124, 423)
        Me.menulain.TabIndex = 7
        '
        'mnPulsa
        '
        Me.mnPulsa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnPulsa.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnPulsa.FlatAppearance.BorderSize = 0
        Me.mnPulsa.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnPulsa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnPulsa.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnPulsa.ForeColor = System.Drawing.Color.White
        Me.mnPulsa.Image = CType(resources.GetObject("mnPulsa.Image"), System.Drawing.Image)
        Me.mnPulsa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPulsa.Location = New System.Drawing.Point(0, 210)
        Me.mnPulsa.Name = "mnPulsa"
        Me.mnPulsa.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnPulsa.Size = New System.Drawing.Size(124, 50)
        Me.mnPulsa.TabIndex = 6
        Me.mnPulsa.Text = "Pulsa Multi"
        Me.mnPulsa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnPulsa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnPulsa.UseVisualStyleBackColor = True
        '
        'bVendor
        '
        Me.bVendor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bVendor.Dock = System.Windows.Forms.DockStyle.Top
        Me.bVendor.FlatAppearance.BorderSize = 0
        Me.bVendor.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.bVendor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bVendor.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bVendor.ForeColor = System.Drawing.Color.White
        Me.bVendor.Image = CType(resources.GetObject("bVendor.Image"), System.Drawing.Image)
        Me.bVendor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bVendor.Location = New System.Drawing.Point(0, 168)
        Me.bVendor.Name = "bVendor"
        Me.bVendor.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.bVendor.Size = New System.Drawing.Size(124, 42)
        Me.bVendor.TabIndex = 5
        Me.bVendor.Text = "Vendor"
        Me.bVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bVendor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bVendor.UseVisualStyleBackColor = True
        '
        'bKategori
        '
        Me.bKategori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bKategori.Dock = System.Windows.Forms.DockStyle.Top
        Me.bKategori.FlatAppearance.BorderSize = 0
        Me.bKategori.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.bKategori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bKategori.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bKategori.ForeColor = System.Drawing.Color.White
        Me.bKategori.Image = CType(resources.GetObject("bKategori.Image"), System.Drawing.Image)
        Me.bKategori.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bKategori.Location = New System.Drawing.Point(0, 126)
        Me.bKategori.Name = "bKategori"
        Me.bKategori.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.bKategori.Size = New System.Drawing.Size(124, 42)
        Me.bKategori.TabIndex = 4
        Me.bKategori.Text = "Kategori"
        Me.bKategori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bKategori.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bKategori.UseVisualStyleBackColor = True
        '
        'mnProduk
        '
        Me.mnProduk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mnProduk.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnProduk.FlatAppearance.BorderSize = 0
        Me.mnProduk.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.mnProduk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mnProduk.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnProduk.ForeColor = System.Drawing.Color.White
        Me.mnProduk.Image = CType(resources.GetObject("mnProduk.Image"), System.Drawing.Image)
        Me.mnProduk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnProduk.Location = New System.Drawing.Point(0, 0)
        Me.mnProduk.Name = "mnProduk"
        Me.mnProduk.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.mnProduk.Size = New System.Drawing.Size(124, 42)
        Me.mnProduk.TabIndex = 1
        Me.mnProduk.Text = "Produk"
        Me.mnProduk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnProduk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.mnProduk.UseVisualStyleBackColor = True
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 423)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.menulain)
        Me.Name = "frmMaster"
        Me.Text = "Master"
        Me.menulain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnCustomer As System.Windows.Forms.Button
    Friend WithEvents disp As System.Windows.Forms.Panel
    Friend WithEvents mnSupplier As System.Windows.Forms.Button
    Friend WithEvents menulain As System.Windows.Forms.Panel
    Friend WithEvents mnProduk As System.Windows.Forms.Button
    Friend WithEvents bKategori As System.Windows.Forms.Button
    Friend WithEvents bVendor As System.Windows.Forms.Button
    Friend WithEvents mnPulsa As System.Windows.Forms.Button
End Class
