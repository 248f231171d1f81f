<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCetakPembelian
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Tgl2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tgl1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lFilter = New System.Windows.Forms.Label()
        Me.cFilter = New System.Windows.Forms.ComboBox()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cMode = New System.Windows.Forms.ComboBox()
        Me.pPreview = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Tgl2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Tgl1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lFilter)
        Me.Panel1.Controls.Add(Me.cFilter)
        Me.Panel1.Controls.Add(Me.bRefresh)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cMode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(890, 64)
        Me.Panel1.TabIndex = 0
        '
        'Tgl2
        '
        Me.Tgl2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgl2.Location = New System.Drawing.Point(358, 31)
        Me.Tgl2.Name = "Tgl2"
        Me.Tgl2.Size = New System.Drawing.Size(200, 25)
        Me.Tgl2.TabIndex = 48
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(296, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 19)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Sampai"
        '
        'Tgl1
        '
        Me.Tgl1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tgl1.Location = New System.Drawing.Point(358, 5)
        Me.Tgl1.Name = "Tgl1"
        Me.Tgl1.Size = New System.Drawing.Size(200, 25)
        Me.Tgl1.TabIndex = 46
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(296, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 19)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Tanggal"
        '
        'lFilter
        '
        Me.lFilter.AutoSize = True
        Me.lFilter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFilter.Location = New System.Drawing.Point(12, 34)
        Me.lFilter.Name = "lFilter"
        Me.lFilter.Size = New System.Drawing.Size(40, 19)
        Me.lFilter.TabIndex = 51
        Me.lFilter.Text = "Filter"
        '
        'cFilter
        '
        Me.cFilter.BackColor = System.Drawing.Color.White
        Me.cFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cFilter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFilter.FormattingEnabled = True
        Me.cFilter.Items.AddRange(New Object() {"Faktur", "Tanggal", "Kategori", "Nama Supplier", "Operator"})
        Me.cFilter.Location = New System.Drawing.Point(86, 31)
        Me.cFilter.Name = "cFilter"
        Me.cFilter.Size = New System.Drawing.Size(200, 25)
        Me.cFilter.TabIndex = 50
        '
        'bRefresh
        '
        Me.bRefresh.FlatAppearance.BorderSize = 0
        Me.bRefresh.Location = New System.Drawing.Point(568, 4)
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(113, 53)
        Me.bRefresh.TabIndex = 49
        Me.bRefresh.Text = "[F5] Terapkan"
        Me.bRefresh.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "[F8]Mode"
        '
        'cMode
        '
        Me.cMode.BackColor = System.Drawing.Color.White
        Me.cMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cMode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cMode.FormattingEnabled = True
        Me.cMode.Items.AddRange(New Object() {"Pengelompokan", "Penggabungan", "Ringkas"})
        Me.cMode.Location = New System.Drawing.Point(86, 5)
        Me.cMode.Name = "cMode"
        Me.cMode.Size = New System.Drawing.Size(200, 25)
        Me.cMode.TabIndex = 43
        '
        'pPreview
        '
        Me.pPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pPreview.Location = New System.Drawing.Point(0, 64)
        Me.pPreview.Name = "pPreview"
        Me.pPreview.Size = New System.Drawing.Size(890, 344)
        Me.pPreview.TabIndex = 1
        '
        'frmCetakPembelian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 408)
        Me.Controls.Add(Me.pPreview)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCetakPembelian"
        Me.Text = "Preview Laporan Pembelian"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pPreview As System.Windows.Forms.Panel
    Friend WithEvents bRefresh As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cMode As System.Windows.Forms.ComboBox
    Friend WithEvents lFilter As System.Windows.Forms.Label
    Friend WithEvents cFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tgl1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tgl2 As System.Windows.Forms.DateTimePicker
End Class
