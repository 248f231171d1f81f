''' <summary>
''' Settings form that edits two independent sets of named printer presets, one for receipts
''' (Setting.PrinterStruk) and one for reports (Setting.PrinterLaporan), with each set mirrored by a
''' parallel group of controls. Every time the form becomes visible, Tampil fills the printer,
''' preset and font lists and then loads the selected preset into the editors through
''' RefreshPresetStruk and RefreshPresetLaporan. Each preset combo's Tag holds the name of the
''' active preset, which the delete handlers compare against. Save writes the edited values back
''' into the preset object named by the combo, rebuilds the combo and reselects the preset, and that
''' reselection reloads the editors through SelectedIndexChanged. Changing the combo selection
''' reloads the editors from the stored preset and discards unsaved edits.
''' </summary>
Public Class frmPrinter

    ''' <summary>
    ''' The lists must be filled before RefreshPreset runs, because the refresh assigns Text on the
    ''' printer and font combos and that text has to match an existing item to be selected.
    ''' </summary>
    Public Sub Tampil()
        pLogo.Image = Setting.Profil.Logo
        With Setting.PrinterStruk
            .ListPrinterToCombobox(cPrinterStruk)
            .PresetToCombobox(cPresetStruk)
            .ListFontFamilyToCombobox(cFamilyStruk)
            lPresetStruk.Text = "Digunakan : " & .CurrentPreset
            ' Tag keeps the active preset name apart from whatever the combo currently shows, so
            ' the delete handler can tell whether the active preset is being removed.
            cPresetStruk.Tag = .CurrentPreset
            Call RefreshPresetStruk()
        End With
        With Setting.PrinterLaporan
            .ListPrinterToCombobox(cPrinterLaporan)
            .PresetToCombobox(cPresetLaporan)
            .ListFontFamilyToCombobox(cFamilyLaporan)
            lPresetLaporan.Text = "Digunakan : " & .CurrentPreset
            cPresetLaporan.Tag = .CurrentPreset
            Call RefreshPresetLaporan()
        End With
    End Sub

    Private Sub frmPrinter_VisibleChanged(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' The form reloads from Setting every time it is shown, so edits that were not saved are
        ' dropped when the user leaves and returns.
        If Me.Visible Then
            Call Tampil()
            Call SelectMenu(frmPengaturan.mnPrinter)
        End If
    End Sub

    Private Sub bBrowseStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBrowseStruk.Click
        ' Only .jpg files are offered, and cancelling the dialog leaves both the profile logo and
        ' the preview unchanged.
        With New OpenFileDialog
            .Title = "Pilih logo"
            .Filter = "File Gambar (.JPG)|*.jpg"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is loaded twice, once into the profile setting and once into the
                ' preview box, so the two Image references are separate calls to GetImage.
                Setting.Profil.Logo = GetImage(.FileName)
                pLogo.Image = GetImage(.FileName)
            End If
        End With
    End Sub

    Private Sub cPresetStruk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPresetStruk.SelectedIndexChanged
        Call RefreshPresetStruk()
    End Sub

    Private Sub cPresetLaporan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPresetLaporan.SelectedIndexChanged
        Call RefreshPresetLaporan()
    End Sub

    ''' <summary>
    ''' Fills the receipt editors from the preset whose name is in cPresetStruk.Text and copies that
    ''' name into the rename box. If any step throws, the fields set before it keep their new values
    ''' and the rest keep their old ones.
    ''' </summary>
    Public Sub RefreshPresetStruk()
        Try
            With Setting.PrinterStruk(cPresetStruk.Text)
                tPresetStruk.Text = cPresetStruk.Text
                cPrinterStruk.Text = .NamaPrinter
                ' Numeric values are assigned to Text through implicit conversion, so a width of
                ' 80 shows as "80".
                tLebarStruk.Text = .Ukuran.Width
                tTinggiStruk.Text = .Ukuran.Height
                tKiriStruk.Text = .Margins.Left
                tKananStruk.Text = .Margins.Right
                tAtasStruk.Text = .Margins.Top
                tBawahStruk.Text = .Margins.Bottom
                tFooterStruk.Text = .Footer
                cxLogoStruk.Checked = .Logo
                ' Mode is used directly as a list index, so 0 selects "Nota Struk" and 1 selects
                ' "Nota Faktur", the designer's item order.
                cModeStruk.SelectedIndex = .Mode
                cFamilyStruk.Text = .FontFamily
                ' AccessibleDescription stores the loaded font name so that cFamilyStruk_Leave can
                ' restore it when the user types a name that is not in the list.
                cFamilyStruk.AccessibleDescription = .FontFamily
                tSizeStruk.Text = .FontSize
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Report presets have no footer or mode, so this mirrors RefreshPresetStruk without those two
    ''' fields.
    ''' </summary>
    Public Sub RefreshPresetLaporan()
        Try
            With Setting.PrinterLaporan(cPresetLaporan.Text)
                tPresetLaporan.Text = cPresetLaporan.Text
                cPrinterLaporan.Text = .NamaPrinter
                tLebarLaporan.Text = .Ukuran.Width
                tTinggiLaporan.Text = .Ukuran.Height
                tKiriLaporan.Text = .Margins.Left
                tKananLaporan.Text = .Margins.Right
                tAtasLaporan.Text = .Margins.Top
                tBawahLaporan.Text = .Margins.Bottom
                cxLogoLaporan.Checked = .Logo
                cFamilyLaporan.Text = .FontFamily
                cFamilyLaporan.AccessibleDescription = .FontFamily
                tSizeLaporan.Text = .FontSize
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bPilihPresetStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPilihPresetStruk.Click
        Try
            ' Only the active-preset setting, the Tag and the label change here. The editors
            ' already show this preset.
            Setting.PrinterStruk.CurrentPreset = cPresetStruk.Text
            cPresetStruk.Tag = cPresetStruk.Text
            lPresetStruk.Text = "Digunakan : " & cPresetStruk.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bTambahPresetStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambahPresetStruk.Click
        Dim NamaPreset As String = InputBox("Silahkan masukkan nama preset!", "Tambah Preset")
        ' An empty result, which is also what a cancelled InputBox gives, adds nothing.
        If Not NamaPreset = "" Then
            With Setting.PrinterStruk
                If .CekPreset(NamaPreset) Then
                    MsgBox(NamaPreset & " sudah digunakan! silahkan pakai nama lain!", MsgBoxStyle.Critical, "Gagal Disimpan")
                Else
                    .addPreset(NamaPreset)
                    .PresetToCombobox(cPresetStruk)
                    ' Setting Text selects the new entry, so SelectedIndexChanged loads the new
                    ' preset into the editors.
                    cPresetStruk.Text = NamaPreset
                End If
            End With
        End If
    End Sub

    Private Sub tPresetStruk_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tPresetStruk.TextChanged

    End Sub

    Private Sub tPresetStruk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tPresetStruk.Leave
        ' Restores the current preset name when the rename box is left empty, so Save does not try
        ' to give a preset an empty name.
        If tPresetStruk.Text = "" Then
            tPresetStruk.Text = cPresetStruk.Text
        End If
    End Sub

    Private Sub bSimpanStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpanStruk.Click
        ' The target preset is looked up by the combo's name, and tPresetStruk.Text is the new
        ' name it will take, which allows a rename during the save.
        With Setting.PrinterStruk(cPresetStruk.Text)
            If .CekPreset(tPresetStruk.Text) Then
                MsgBox(tPresetStruk.Text & " sudah digunakan! silahkan pakai nama lain!", MsgBoxStyle.Critical, "Gagal Disimpan")
            Else
                ' The sizes and margins are built from text through implicit conversion, so a
                ' non-numeric text throws here, and this handler has no Try.
                Dim UkuranBaru As Size = New Size(tLebarStruk.Text, tTinggiStruk.Text)
                Dim MarginBaru As Printing.Margins = New Printing.Margins(tKiriStruk.Text, tKananStruk.Text, tAtasStruk.Text, tBawahStruk.Text)
                ' This check must run before .Preset is overwritten because it compares the old
                ' name. For example, if the active preset "Default" is renamed "Kasir",
                ' CurrentPreset becomes "Kasir".
                If .Preset = Setting.PrinterStruk.CurrentPreset Then
                    Setting.PrinterStruk.CurrentPreset = tPresetStruk.Text
                    cPresetStruk.Tag = tPresetStruk.Text
                End If
                .Preset = tPresetStruk.Text
                .NamaPrinter = cPrinterStruk.Text
                .Ukuran = UkuranBaru
                .Margins = MarginBaru
                .Footer = tFooterStruk.Text
                .Logo = cxLogoStruk.Checked
                .Mode = cModeStruk.SelectedIndex
                .FontFamily = cFamilyStruk.Text
                .FontSize = tSizeStruk.Value
                Setting.PrinterStruk.PresetToCombobox(cPresetStruk)
                ' Reselecting by the saved name fires SelectedIndexChanged, which reloads the
                ' editors from the stored values.
                cPresetStruk.Text = .Preset
                MsgBox("Berhasil disimpan!", MsgBoxStyle.Information, "Informasi")
            End If
        End With
    End Sub

    Private Sub bHapusPresetStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapusPresetStruk.Click
        ' The last remaining preset cannot be deleted, so each printer always keeps at least one
        ' preset.
        If cPresetStruk.Items.Count <= 1 Then
            MsgBox("Tidak dapat menghapus preset!" & Chr(13) & "Harus ada minimal 1 preset pada printer struk", MsgBoxStyle.Exclamation, "Peringatan")
            Exit Sub
        End If
        ' Any answer other than No goes ahead with the delete.
        If MsgBox("Anda yakin akan menghapus " & cPresetStruk.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Preset") <> MsgBoxResult.No Then
            With Setting.PrinterStruk
                ' The deleted name is held in AccessibleName because PresetToCombobox repopulates
                ' the combo and its Text no longer gives the removed name.
                cPresetStruk.AccessibleName = cPresetStruk.Text
                .deletePreset(cPresetStruk.Text)
                .PresetToCombobox(cPresetStruk)
                ' When the deleted preset was the active one, the first remaining preset becomes
                ' active, and the Tag follows it.
                If cPresetStruk.Tag = cPresetStruk.AccessibleName Then
                    cPresetStruk.SelectedIndex = 0
                    .CurrentPreset = cPresetStruk.Text
                    cPresetStruk.Tag = .CurrentPreset
                    lPresetStruk.Text = "Digunakan : " & .CurrentPreset
                End If
            End With
        End If
    End Sub

    Private Sub frmPrinter_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' On every resize the minimum scroll area follows the form's outer Width and Height.
        Me.AutoScrollMinSize = New Drawing.Size(Width, Height)
    End Sub

    Private Sub bTestStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTestStruk.Click
        ' The preset is looked up by the rename box's text rather than the combo, and the printer
        ' is whatever the printer combo currently shows, even if it has not been saved.
        Setting.PrinterStruk(tPresetStruk.Text).TestPrint(cPrinterStruk.Text)
    End Sub

    ''' <summary>
    ''' Report counterpart of bPilihPresetStruk_Click.
    ''' </summary>
    Private Sub bPilihPresetLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPilihPresetLaporan.Click
        Try
            Setting.PrinterLaporan.CurrentPreset = cPresetLaporan.Text
            cPresetLaporan.Tag = cPresetLaporan.Text
            lPresetLaporan.Text = "Digunakan : " & cPresetLaporan.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Report counterpart of bTambahPresetStruk_Click. The name must be non-empty and not already
    ''' used.
    ''' </summary>
    Private Sub bTambahPresetLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambahPresetLaporan.Click
        Dim NamaPreset As String = InputBox("Silahkan masukkan nama preset!", "Tambah Preset")
        If Not NamaPreset = "" Then
            With Setting.PrinterLaporan
                If .CekPreset(NamaPreset) Then
                    MsgBox(NamaPreset & " sudah digunakan! silahkan pakai nama lain!", MsgBoxStyle.Critical, "Gagal Disimpan")
                Else
                    .addPreset(NamaPreset)
                    .PresetToCombobox(cPresetLaporan)
                    cPresetLaporan.Text = NamaPreset
                End If
            End With
        End If
    End Sub

    Private Sub tPresetLaporan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tPresetLaporan.TextChanged

    End Sub

    ''' <summary>
    ''' Puts the selected report preset's name back when the rename box is left blank.
    ''' </summary>
    Private Sub tPresetLaporan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tPresetLaporan.Leave
        If tPresetLaporan.Text = "" Then
            tPresetLaporan.Text = cPresetLaporan.Text
        End If
    End Sub

    ''' <summary>
    ''' Same flow as bSimpanStruk_Click, including updating CurrentPreset before the rename, but
    ''' with no footer or mode fields.
    ''' </summary>
    Private Sub bSimpanLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpanLaporan.Click
        With Setting.PrinterLaporan(cPresetLaporan.Text)
            If .CekPreset(tPresetLaporan.Text) Then
                MsgBox(tPresetLaporan.Text & " sudah digunakan! silahkan pakai nama lain!", MsgBoxStyle.Critical, "Gagal Disimpan")
            Else
                Dim UkuranBaru As Size = New Size(tLebarLaporan.Text, tTinggiLaporan.Text)
                Dim MarginBaru As Printing.Margins = New Printing.Margins(tKiriLaporan.Text, tKananLaporan.Text, tAtasLaporan.Text, tBawahLaporan.Text)
                If .Preset = Setting.PrinterLaporan.CurrentPreset Then
                    Setting.PrinterLaporan.CurrentPreset = tPresetLaporan.Text
                    cPresetLaporan.Tag = tPresetLaporan.Text
                End If
                .Preset = tPresetLaporan.Text
                .NamaPrinter = cPrinterLaporan.Text
                .Ukuran = UkuranBaru
                .Margins = MarginBaru
                .Logo = cxLogoLaporan.Checked
                .FontFamily = cFamilyLaporan.Text
                .FontSize = tSizeLaporan.Value
                Setting.PrinterLaporan.PresetToCombobox(cPresetLaporan)
                cPresetLaporan.Text = .Preset
                MsgBox("Berhasil disimpan!", MsgBoxStyle.Information, "Informasi")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Report counterpart of bHapusPresetStruk_Click, using AccessibleName and Tag in the same way.
    ''' </summary>
    Private Sub bHapusPresetLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapusPresetLaporan.Click
        If cPresetLaporan.Items.Count <= 1 Then
            MsgBox("Tidak dapat menghapus preset!" & Chr(13) & "Harus ada minimal 1 preset pada printer Laporan", MsgBoxStyle.Exclamation, "Peringatan")
            Exit Sub
        End If
        If MsgBox("Anda yakin akan menghapus " & cPresetLaporan.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Preset") <> MsgBoxResult.No Then
            With Setting.PrinterLaporan
                cPresetLaporan.AccessibleName = cPresetLaporan.Text
                .deletePreset(cPresetLaporan.Text)
                .PresetToCombobox(cPresetLaporan)
                If cPresetLaporan.Tag = cPresetLaporan.AccessibleName Then
                    cPresetLaporan.SelectedIndex = 0
                    .CurrentPreset = cPresetLaporan.Text
                    cPresetLaporan.Tag = .CurrentPreset
                    lPresetLaporan.Text = "Digunakan : " & .CurrentPreset
                End If
            End With
        End If
    End Sub

    Private Sub bTestLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTestLaporan.Click
        ' Test-prints the report preset named in the rename box on the printer selected in the
        ' combo.
        Setting.PrinterLaporan(tPresetLaporan.Text).TestPrint(cPrinterLaporan.Text)
    End Sub

    Private Sub bPrintStruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrintStruk.Click
        ' Runs CetakFaktur with the preset named in the rename box as its third argument.
        CetakFaktur("", False, tPresetStruk.Text, True)
    End Sub

    ''' <summary>
    ''' One handler serves both font combos, so sender is used late-bound. When the typed text
    ''' matches no list item (SelectedIndex -1), the font name last loaded from the preset is put
    ''' back.
    ''' </summary>
    Private Sub cFamilyStruk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cFamilyStruk.Leave, cFamilyLaporan.Leave
        If sender.SelectedIndex < 0 Then
            sender.Text = sender.AccessibleDescription
        End If
    End Sub

    Private Sub cFamilyStruk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cFamilyStruk.SelectedIndexChanged

    End Sub

    Private Sub frmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
