<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrinter))
        Me.gStruk = New System.Windows.Forms.GroupBox()
        Me.lPresetStruk = New System.Windows.Forms.Label()
        Me.bHapusPresetStruk = New System.Windows.Forms.Button()
        Me.bTambahPresetStruk = New System.Windows.Forms.Button()
        Me.bPilihPresetStruk = New System.Windows.Forms.Button()
        Me.bBrowseStruk = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tSizeStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.cFamilyStruk = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cxLogoStruk = New System.Windows.Forms.CheckBox()
        Me.tFooterStruk = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.bSimpanStruk = New System.Windows.Forms.Button()
        Me.bPrintStruk = New System.Windows.Forms.Button()
        Me.bTestStruk = New System.Windows.Forms.Button()
        Me.cModeStruk = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tBawahStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tAtasStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tKananStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tKiriStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tTinggiStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tLebarStruk = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.cPrinterStruk = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tPresetStruk = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cPresetStruk = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gLaporan = New System.Windows.Forms.GroupBox()
        Me.bHapusPresetLaporan = New System.Windows.Forms.Button()
        Me.bTambahPresetLaporan = New System.Windows.Forms.Button()
        Me.bPilihPresetLaporan = New System.Windows.Forms.Button()
        Me.lPresetLaporan = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tSizeLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.cFamilyLaporan = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cxLogoLaporan = New System.Windows.Forms.CheckBox()
        Me.bSimpanLaporan = New System.Windows.Forms.Button()
        Me.bTestLaporan = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tBawahLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tAtasLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tKananLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tKiriLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tTinggiLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tLebarLaporan = New Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox()
        Me.cPrinterLaporan = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tPresetLaporan = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cPresetLaporan = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gStruk.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gLaporan.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'gStruk
        '
        Me.gStruk.BackColor = System.Drawing.SystemColors.Control
        Me.gStruk.Controls.Add(Me.lPresetStruk)
        Me.gStruk.Controls.Add(Me.bHapusPresetStruk)
        Me.gStruk.Controls.Add(Me.bTambahPresetStruk)
        Me.gStruk.Controls.Add(Me.bPilihPresetStruk)
        Me.gStruk.Controls.Add(Me.bBrowseStruk)
        Me.gStruk.Controls.Add(Me.Label11)
        Me.gStruk.Controls.Add(Me.pLogo)
        Me.gStruk.Controls.Add(Me.GroupBox2)
        Me.gStruk.Controls.Add(Me.cPresetStruk)
        Me.gStruk.Controls.Add(Me.Label1)
        Me.gStruk.Dock = System.Windows.Forms.DockStyle.Top
        Me.gStruk.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gStruk.Location = New System.Drawing.Point(0, 0)
        Me.gStruk.Name = "gStruk"
        Me.gStruk.Size = New System.Drawing.Size(1303, 386)
        Me.gStruk.TabIndex = 0
        Me.gStruk.TabStop = False
        Me.gStruk.Text = "Printer Struk"
        '
        'lPresetStruk
        '
        Me.lPresetStruk.AutoSize = True
        Me.lPresetStruk.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPresetStruk.Location = New System.Drawing.Point(100, 62)
        Me.lPresetStruk.Name = "lPresetStruk"
        Me.lPresetStruk.Size = New System.Drawing.Size(102, 13)
        Me.lPresetStruk.TabIndex = 11
        Me.lPresetStruk.Text = "Digunakan : Default"
        '
        'bHapusPresetStruk
        '
        Me.bHapusPresetStruk.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHapusPresetStruk.Image = CType(resources.GetObject("bHapusPresetStruk.Image"), System.Drawing.Image)
        Me.bHapusPresetStruk.Location = New System.Drawing.Point(421, 30)
        Me.bHapusPresetStruk.Name = "bHapusPresetStruk"
        Me.bHapusPresetStruk.Size = New System.Drawing.Size(30, 30)
        Me.bHapusPresetStruk.TabIndex = 10
        Me.bHapusPresetStruk.UseVisualStyleBackColor = True
        '
        'bTambahPresetStruk
        '
        Me.bTambahPresetStruk.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bTambahPresetStruk.Image = CType(resources.GetObject("bTambahPresetStruk.Image"), System.Drawing.Image)
        Me.bTambahPresetStruk.Location = New System.Drawing.Point(390, 30)
        Me.bTambahPresetStruk.Name = "bTambahPresetStruk"
        Me.bTambahPresetStruk.Size = New System.Drawing.Size(30, 30)
        Me.bTambahPresetStruk.TabIndex = 9
        Me.bTambahPresetStruk.UseVisualStyleBackColor = True
        '
        'bPilihPresetStruk
        '
        Me.bPilihPresetStruk.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPilihPresetStruk.Image = CType(resources.GetObject("bPilihPresetStruk.Image"), System.Drawing.Image)
        Me.bPilihPresetStruk.Location = New System.Drawing.Point(358, 30)
        Me.bPilihPresetStruk.Name = "bPilihPresetStruk"
        Me.bPilihPresetStruk.Size = New System.Drawing.Size(30, 30)
        Me.bPilihPresetStruk.TabIndex = 8
        Me.bPilihPresetStruk.UseVisualStyleBackColor = True
        '
        'bBrowseStruk
        '
        Me.bBrowseStruk.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBrowseStruk.Image = CType(resources.GetObject("bBrowseStruk.Image"), System.Drawing.Image)
        Me.bBrowseStruk.Location = New System.Drawing.Point(166, 82)
        Me.bBrowseStruk.Name = "bBrowseStruk"
        Me.bBrowseStruk.Size = New System.Drawing.Size(73, 30)
        Me.bBrowseStruk.TabIndex = 6
        Me.bBrowseStruk.Text = "Browse"
        Me.bBrowseStruk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBrowseStruk.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 17)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Logo"
        '
        'pLogo
        '
        Me.pLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pLogo.Location = New System.Drawing.Point(100, 82)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(60, 60)
        Me.pLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pLogo.TabIndex = 4
        Me.pLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.tSizeStruk)
        Me.GroupBox2.Controls.Add(Me.cFamilyStruk)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cxLogoStruk)
        Me.GroupBox2.Controls.Add(Me.tFooterStruk)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.bSimpanStruk)
        Me.GroupBox2.Controls.Add(Me.bPrintStruk)
        Me.GroupBox2.Controls.Add(Me.bTestStruk)
        Me.GroupBox2.Controls.Add(Me.cModeStruk)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cPrinterStruk)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.tPresetStruk)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1288, 242)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1125, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 17)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Size Plus"
        '
        'tSizeStruk
        '
        Me.tSizeStruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tSizeStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tSizeStruk.Location = New System.Drawing.Point(1189, 82)
        Me.tSizeStruk.Name = "tSizeStruk"
        Me.tSizeStruk.Size = New System.Drawing.Size(48, 25)
        Me.tSizeStruk.TabIndex = 16
        Me.tSizeStruk.Text = "0"
        Me.tSizeStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cFamilyStruk
        '
        Me.cFamilyStruk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cFamilyStruk.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cFamilyStruk.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cFamilyStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFamilyStruk.FormattingEnabled = True
        Me.cFamilyStruk.Items.AddRange(New Object() {"Roll Page"})
        Me.cFamilyStruk.Location = New System.Drawing.Point(449, 82)
        Me.cFamilyStruk.Name = "cFamilyStruk"
        Me.cFamilyStruk.Size = New System.Drawing.Size(670, 25)
        Me.cFamilyStruk.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(361, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 17)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Font Family"
        '
        'cxLogoStruk
        '
        Me.cxLogoStruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cxLogoStruk.AutoSize = True
        Me.cxLogoStruk.Location = New System.Drawing.Point(974, 196)
        Me.cxLogoStruk.Name = "cxLogoStruk"
        Me.cxLogoStruk.Size = New System.Drawing.Size(186, 21)
        Me.cxLogoStruk.TabIndex = 13
        Me.cxLogoStruk.Text = "Tampilkan Logo Pada Struk"
        Me.cxLogoStruk.UseVisualStyleBackColor = True
        '
        'tFooterStruk
        '
        Me.tFooterStruk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tFooterStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tFooterStruk.Location = New System.Drawing.Point(364, 111)
        Me.tFooterStruk.Multiline = True
        Me.tFooterStruk.Name = "tFooterStruk"
        Me.tFooterStruk.Size = New System.Drawing.Size(873, 81)
        Me.tFooterStruk.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(365, 195)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 17)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Footer"
        '
        'bSimpanStruk
        '
        Me.bSimpanStruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bSimpanStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpanStruk.Location = New System.Drawing.Point(1160, 196)
        Me.bSimpanStruk.Name = "bSimpanStruk"
        Me.bSimpanStruk.Size = New System.Drawing.Size(77, 38)
        Me.bSimpanStruk.TabIndex = 10
        Me.bSimpanStruk.Text = "Simpan"
        Me.bSimpanStruk.UseVisualStyleBackColor = True
        '
        'bPrintStruk
        '
        Me.bPrintStruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bPrintStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPrintStruk.Location = New System.Drawing.Point(1189, 49)
        Me.bPrintStruk.Name = "bPrintStruk"
        Me.bPrintStruk.Size = New System.Drawing.Size(48, 27)
        Me.bPrintStruk.TabIndex = 9
        Me.bPrintStruk.Text = "Test"
        Me.bPrintStruk.UseVisualStyleBackColor = True
        '
        'bTestStruk
        '
        Me.bTestStruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bTestStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bTestStruk.Location = New System.Drawing.Point(1189, 18)
        Me.bTestStruk.Name = "bTestStruk"
        Me.bTestStruk.Size = New System.Drawing.Size(48, 27)
        Me.bTestStruk.TabIndex = 8
        Me.bTestStruk.Text = "Test"
        Me.bTestStruk.UseVisualStyleBackColor = True
        '
        'cModeStruk
        '
        Me.cModeStruk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cModeStruk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cModeStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cModeStruk.FormattingEnabled = True
        Me.cModeStruk.Items.AddRange(New Object() {"Nota Struk", "Nota Faktur"})
        Me.cModeStruk.Location = New System.Drawing.Point(449, 51)
        Me.cModeStruk.Name = "cModeStruk"
        Me.cModeStruk.Size = New System.Drawing.Size(734, 25)
        Me.cModeStruk.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(361, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Mode"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.tBawahStruk)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.tAtasStruk)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.tKananStruk)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.tKiriStruk)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(337, 81)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Margin"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(201, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Bawah"
        '
        'tBawahStruk
        '
        Me.tBawahStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBawahStruk.Location = New System.Drawing.Point(265, 47)
        Me.tBawahStruk.Name = "tBawahStruk"
        Me.tBawahStruk.Size = New System.Drawing.Size(55, 25)
        Me.tBawahStruk.TabIndex = 16
        Me.tBawahStruk.Text = "0"
        Me.tBawahStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(36, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 17)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Atas"
        '
        'tAtasStruk
        '
        Me.tAtasStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAtasStruk.Location = New System.Drawing.Point(98, 47)
        Me.tAtasStruk.Name = "tAtasStruk"
        Me.tAtasStruk.Size = New System.Drawing.Size(55, 25)
        Me.tAtasStruk.TabIndex = 14
        Me.tAtasStruk.Text = "0"
        Me.tAtasStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(201, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Kanan"
        '
        'tKananStruk
        '
        Me.tKananStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKananStruk.Location = New System.Drawing.Point(265, 21)
        Me.tKananStruk.Name = "tKananStruk"
        Me.tKananStruk.Size = New System.Drawing.Size(55, 25)
        Me.tKananStruk.TabIndex = 12
        Me.tKananStruk.Text = "0"
        Me.tKananStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 17)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Kiri"
        '
        'tKiriStruk
        '
        Me.tKiriStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKiriStruk.Location = New System.Drawing.Point(98, 21)
        Me.tKiriStruk.Name = "tKiriStruk"
        Me.tKiriStruk.Size = New System.Drawing.Size(55, 25)
        Me.tKiriStruk.TabIndex = 10
        Me.tKiriStruk.Text = "0"
        Me.tKiriStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.tTinggiStruk)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.tLebarStruk)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 51)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(337, 48)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ukuran"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(201, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tinggi"
        '
        'tTinggiStruk
        '
        Me.tTinggiStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTinggiStruk.Location = New System.Drawing.Point(265, 18)
        Me.tTinggiStruk.Name = "tTinggiStruk"
        Me.tTinggiStruk.Size = New System.Drawing.Size(55, 25)
        Me.tTinggiStruk.TabIndex = 8
        Me.tTinggiStruk.Text = "0"
        Me.tTinggiStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Lebar"
        '
        'tLebarStruk
        '
        Me.tLebarStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tLebarStruk.Location = New System.Drawing.Point(98, 18)
        Me.tLebarStruk.Name = "tLebarStruk"
        Me.tLebarStruk.Size = New System.Drawing.Size(55, 25)
        Me.tLebarStruk.TabIndex = 0
        Me.tLebarStruk.Text = "0"
        Me.tLebarStruk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cPrinterStruk
        '
        Me.cPrinterStruk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cPrinterStruk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPrinterStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPrinterStruk.FormattingEnabled = True
        Me.cPrinterStruk.Location = New System.Drawing.Point(449, 20)
        Me.cPrinterStruk.Name = "cPrinterStruk"
        Me.cPrinterStruk.Size = New System.Drawing.Size(734, 25)
        Me.cPrinterStruk.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(361, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Printer"
        '
        'tPresetStruk
        '
        Me.tPresetStruk.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPresetStruk.Location = New System.Drawing.Point(94, 20)
        Me.tPresetStruk.Name = "tPresetStruk"
        Me.tPresetStruk.Size = New System.Drawing.Size(252, 25)
        Me.tPresetStruk.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Nama Preset"
        '
        'cPresetStruk
        '
        Me.cPresetStruk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPresetStruk.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPresetStruk.FormattingEnabled = True
        Me.cPresetStruk.Location = New System.Drawing.Point(100, 30)
        Me.cPresetStruk.Name = "cPresetStruk"
        Me.cPresetStruk.Size = New System.Drawing.Size(255, 29)
        Me.cPresetStruk.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Printer Preset"
        '
        'gLaporan
        '
        Me.gLaporan.BackColor = System.Drawing.SystemColors.Control
        Me.gLaporan.Controls.Add(Me.bHapusPresetLaporan)
        Me.gLaporan.Controls.Add(Me.bTambahPresetLaporan)
        Me.gLaporan.Controls.Add(Me.bPilihPresetLaporan)
        Me.gLaporan.Controls.Add(Me.lPresetLaporan)
        Me.gLaporan.Controls.Add(Me.GroupBox1)
        Me.gLaporan.Controls.Add(Me.cPresetLaporan)
        Me.gLaporan.Controls.Add(Me.Label24)
        Me.gLaporan.Dock = System.Windows.Forms.DockStyle.Top
        Me.gLaporan.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gLaporan.Location = New System.Drawing.Point(0, 386)
        Me.gLaporan.Name = "gLaporan"
        Me.gLaporan.Size = New System.Drawing.Size(1303, 289)
        Me.gLaporan.TabIndex = 2
        Me.gLaporan.TabStop = False
        Me.gLaporan.Text = "Printer Laporan"
        '
        'bHapusPresetLaporan
        '
        Me.bHapusPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHapusPresetLaporan.Image = CType(resources.GetObject("bHapusPresetLaporan.Image"), System.Drawing.Image)
        Me.bHapusPresetLaporan.Location = New System.Drawing.Point(421, 30)
        Me.bHapusPresetLaporan.Name = "bHapusPresetLaporan"
        Me.bHapusPresetLaporan.Size = New System.Drawing.Size(30, 30)
        Me.bHapusPresetLaporan.TabIndex = 14
        Me.bHapusPresetLaporan.UseVisualStyleBackColor = True
        '
        'bTambahPresetLaporan
        '
        Me.bTambahPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bTambahPresetLaporan.Image = CType(resources.GetObject("bTambahPresetLaporan.Image"), System.Drawing.Image)
        Me.bTambahPresetLaporan.Location = New System.Drawing.Point(390, 30)
        Me.bTambahPresetLaporan.Name = "bTambahPresetLaporan"
        Me.bTambahPresetLaporan.Size = New System.Drawing.Size(30, 30)
        Me.bTambahPresetLaporan.TabIndex = 13
        Me.bTambahPresetLaporan.UseVisualStyleBackColor = True
        '
        'bPilihPresetLaporan
        '
        Me.bPilihPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPilihPresetLaporan.Image = CType(resources.GetObject("bPilihPresetLaporan.Image"), System.Drawing.Image)
        Me.bPilihPresetLaporan.Location = New System.Drawing.Point(358, 30)
        Me.bPilihPresetLaporan.Name = "bPilihPresetLaporan"
        Me.bPilihPresetLaporan.Size = New System.Drawing.Size(30, 30)
        Me.bPilihPresetLaporan.TabIndex = 12
        Me.bPilihPresetLaporan.UseVisualStyleBackColor = True
        '
        'lPresetLaporan
        '
        Me.lPresetLaporan.AutoSize = True
        Me.lPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPresetLaporan.Location = New System.Drawing.Point(100, 62)
        Me.lPresetLaporan.Name = "lPresetLaporan"
        Me.lPresetLaporan.Size = New System.Drawing.Size(102, 13)
        Me.lPresetLaporan.TabIndex = 11
        Me.lPresetLaporan.Text = "Digunakan : Default"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.tSizeLaporan)
        Me.GroupBox1.Controls.Add(Me.cFamilyLaporan)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.cxLogoLaporan)
        Me.GroupBox1.Controls.Add(Me.bSimpanLaporan)
        Me.GroupBox1.Controls.Add(Me.bTestLaporan)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.cPrinterLaporan)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.tPresetLaporan)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1288, 203)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1125, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 17)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Size Plus"
        '
        'tSizeLaporan
        '
        Me.tSizeLaporan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tSizeLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tSizeLaporan.Location = New System.Drawing.Point(1189, 51)
        Me.tSizeLaporan.Name = "tSizeLaporan"
        Me.tSizeLaporan.Size = New System.Drawing.Size(48, 25)
        Me.tSizeLaporan.TabIndex = 20
        Me.tSizeLaporan.Text = "0"
        Me.tSizeLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cFamilyLaporan
        '
        Me.cFamilyLaporan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cFamilyLaporan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cFamilyLaporan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cFamilyLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFamilyLaporan.FormattingEnabled = True
        Me.cFamilyLaporan.Items.AddRange(New Object() {"Roll Page"})
        Me.cFamilyLaporan.Location = New System.Drawing.Point(449, 51)
        Me.cFamilyLaporan.Name = "cFamilyLaporan"
        Me.cFamilyLaporan.Size = New System.Drawing.Size(670, 25)
        Me.cFamilyLaporan.TabIndex = 19
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(361, 51)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 17)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Font Family"
        '
        'cxLogoLaporan
        '
        Me.cxLogoLaporan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cxLogoLaporan.AutoSize = True
        Me.cxLogoLaporan.Location = New System.Drawing.Point(955, 94)
        Me.cxLogoLaporan.Name = "cxLogoLaporan"
        Me.cxLogoLaporan.Size = New System.Drawing.Size(205, 21)
        Me.cxLogoLaporan.TabIndex = 13
        Me.cxLogoLaporan.Text = "Tampilkan Logo Pada Laporan"
        Me.cxLogoLaporan.UseVisualStyleBackColor = True
        '
        'bSimpanLaporan
        '
        Me.bSimpanLaporan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bSimpanLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSimpanLaporan.Location = New System.Drawing.Point(1160, 94)
        Me.bSimpanLaporan.Name = "bSimpanLaporan"
        Me.bSimpanLaporan.Size = New System.Drawing.Size(77, 38)
        Me.bSimpanLaporan.TabIndex = 10
        Me.bSimpanLaporan.Text = "Simpan"
        Me.bSimpanLaporan.UseVisualStyleBackColor = True
        '
        'bTestLaporan
        '
        Me.bTestLaporan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bTestLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bTestLaporan.Location = New System.Drawing.Point(1189, 20)
        Me.bTestLaporan.Name = "bTestLaporan"
        Me.bTestLaporan.Size = New System.Drawing.Size(48, 27)
        Me.bTestLaporan.TabIndex = 8
        Me.bTestLaporan.Text = "Test"
        Me.bTestLaporan.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.tBawahLaporan)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.tAtasLaporan)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.tKananLaporan)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.tKiriLaporan)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(337, 81)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Margin"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(201, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 17)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Bawah"
        '
        'tBawahLaporan
        '
        Me.tBawahLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBawahLaporan.Location = New System.Drawing.Point(265, 47)
        Me.tBawahLaporan.Name = "tBawahLaporan"
        Me.tBawahLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tBawahLaporan.TabIndex = 16
        Me.tBawahLaporan.Text = "0"
        Me.tBawahLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(36, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 17)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Atas"
        '
        'tAtasLaporan
        '
        Me.tAtasLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAtasLaporan.Location = New System.Drawing.Point(98, 47)
        Me.tAtasLaporan.Name = "tAtasLaporan"
        Me.tAtasLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tAtasLaporan.TabIndex = 14
        Me.tAtasLaporan.Text = "0"
        Me.tAtasLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(201, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 17)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Kanan"
        '
        'tKananLaporan
        '
        Me.tKananLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKananLaporan.Location = New System.Drawing.Point(265, 21)
        Me.tKananLaporan.Name = "tKananLaporan"
        Me.tKananLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tKananLaporan.TabIndex = 12
        Me.tKananLaporan.Text = "0"
        Me.tKananLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(36, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 17)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Kiri"
        '
        'tKiriLaporan
        '
        Me.tKiriLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tKiriLaporan.Location = New System.Drawing.Point(98, 21)
        Me.tKiriLaporan.Name = "tKiriLaporan"
        Me.tKiriLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tKiriLaporan.TabIndex = 10
        Me.tKiriLaporan.Text = "0"
        Me.tKiriLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.tTinggiLaporan)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.tLebarLaporan)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 51)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(337, 48)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ukuran"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(201, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 17)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Tinggi"
        '
        'tTinggiLaporan
        '
        Me.tTinggiLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTinggiLaporan.Location = New System.Drawing.Point(265, 18)
        Me.tTinggiLaporan.Name = "tTinggiLaporan"
        Me.tTinggiLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tTinggiLaporan.TabIndex = 8
        Me.tTinggiLaporan.Text = "0"
        Me.tTinggiLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(36, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 17)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Lebar"
        '
        'tLebarLaporan
        '
        Me.tLebarLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tLebarLaporan.Location = New System.Drawing.Point(98, 18)
        Me.tLebarLaporan.Name = "tLebarLaporan"
        Me.tLebarLaporan.Size = New System.Drawing.Size(55, 25)
        Me.tLebarLaporan.TabIndex = 0
        Me.tLebarLaporan.Text = "0"
        Me.tLebarLaporan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cPrinterLaporan
        '
        Me.cPrinterLaporan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cPrinterLaporan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPrinterLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPrinterLaporan.FormattingEnabled = True
        Me.cPrinterLaporan.Location = New System.Drawing.Point(449, 20)
        Me.cPrinterLaporan.Name = "cPrinterLaporan"
        Me.cPrinterLaporan.Size = New System.Drawing.Size(734, 25)
        Me.cPrinterLaporan.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(361, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 17)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Printer"
        '
        'tPresetLaporan
        '
        Me.tPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPresetLaporan.Location = New System.Drawing.Point(94, 20)
        Me.tPresetLaporan.Name = "tPresetLaporan"
        Me.tPresetLaporan.Size = New System.Drawing.Size(252, 25)
        Me.tPresetLaporan.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Nama Preset"
        '
        'cPresetLaporan
        '
        Me.cPresetLaporan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPresetLaporan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPresetLaporan.FormattingEnabled = True
        Me.cPresetLaporan.Location = New System.Drawing.Point(100, 30)
        Me.cPresetLaporan.Name = "cPresetLaporan"
        Me.cPresetLaporan.Size = New System.Drawing.Size(255, 29)
        Me.cPresetLaporan.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 17)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Printer Preset"
        '
        'frmPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1303, 749)
        Me.Controls.Add(Me.gLaporan)
        Me.Controls.Add(Me.gStruk)
        Me.Name = "frmPrinter"
        Me.Text = "frmPrinter"
        Me.gStruk.ResumeLayout(False)
        Me.gStruk.PerformLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gLaporan.ResumeLayout(False)
        Me.gLaporan.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gStruk As System.Windows.Forms.GroupBox
    Friend WithEvents cPresetStruk As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tPresetStruk As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cPrinterStruk As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cModeStruk As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bTestStruk As System.Windows.Forms.Button
    Friend WithEvents bPrintStruk As System.Windows.Forms.Button
    Friend WithEvents bSimpanStruk As System.Windows.Forms.Button
    Friend WithEvents tLebarStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tBawahStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tAtasStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tKananStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tKiriStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tTinggiStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bBrowseStruk As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tFooterStruk As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cxLogoStruk As System.Windows.Forms.CheckBox
    Friend WithEvents bPilihPresetStruk As System.Windows.Forms.Button
    Friend WithEvents bHapusPresetStruk As System.Windows.Forms.Button
    Friend WithEvents bTambahPresetStruk As System.Windows.Forms.Button
    Friend WithEvents lPresetStruk As System.Windows.Forms.Label
    Friend WithEvents gLaporan As System.Windows.Forms.GroupBox
    Friend WithEvents lPresetLaporan As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bSimpanLaporan As System.Windows.Forms.Button
    Friend WithEvents bTestLaporan As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tBawahLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tAtasLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tKananLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tKiriLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tTinggiLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tLebarLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents cPrinterLaporan As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tPresetLaporan As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cPresetLaporan As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cxLogoLaporan As System.Windows.Forms.CheckBox
    Friend WithEvents bHapusPresetLaporan As System.Windows.Forms.Button
    Friend WithEvents bTambahPresetLaporan As System.Windows.Forms.Button
    Friend WithEvents bPilihPresetLaporan As System.Windows.Forms.Button
    Friend WithEvents cFamilyStruk As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tSizeStruk As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tSizeLaporan As Aplikasi_Kasir_Grosir_Konter_HP.IntTextbox
    Friend WithEvents cFamilyLaporan As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
