Imports System.Text.RegularExpressions
Public Class frmTambahMasuk
    ''' <summary>
    ''' dtList holds one row per product on the receipt and is the binding source of listDGV, dtSN
    ''' is reloaded with every stored serial each time tampil runs, and dtSNList collects the
    ''' serials typed for products on this receipt, keyed by id_produk, and feeds dgvSN.
    ''' </summary>
    Public dtList, dtSN, dtSNList As New DataTable
    ''' <summary>
    ''' Separator for the quantity prefix in the search box: typing 3*ABC means quantity 3 and a
    ''' search for ABC, while text without it is searched as a whole.
    ''' </summary>
    Dim Pengali As String = "*"
    ''' <summary>
    ''' Grand total of the receipt, recomputed by hitung and read by proses and Simpan, so hitung
    ''' must run after every change to dtList before either of them is used.
    ''' </summary>
    Dim total As Integer
    Private Sub listDGV_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            listDGV.Columns("nama_produk").Width = Me.Width
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the product picker from the database, restyles it and clears the search, so it must
    ''' run again after a save to show new stock and prices.
    ''' </summary>
    Public Sub tampil()
        With DGV
            dtSN = db.GetDatatable("select * from tbsnproduk ")
            ' Only products whose status is aktif are offered, and this same table is searched
            ' later in Simpan to read each line's category, code and current stock.
            DGV.DataSource = db.GetDatatable("select id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,stok,csn from tbproduk where  status='aktif'")
            .ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray
            .BackgroundColor = Color.Beige
            .DefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 12)

            .Columns("csn").Visible = False
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = Me.Width / 2.5
            .Columns("id_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' A width of 0 with AutoSizeMode None keeps id_produk in the grid for lookups while
            ' leaving it out of sight; Pilih still reads it as Cells(0).
            ' .NET raises a width of 0 to MinimumWidth; Mono throws on it, so MinimumWidth is given.
            .Columns("id_produk").Width = .Columns("id_produk").MinimumWidth
            tCari.Text = ""
            ' Called directly as well, because setting Text to an already empty string raises no
            ' TextChanged and the grid would keep its previous filter.
            FilterData()
        End With
    End Sub
    ''' <summary>
    ''' Builds a row filter for the product picker from the search box, shows the picker only when
    ''' something matches, and refreshes the help line.
    ''' </summary>
    Public Sub FilterData()
        Try
            Dim Filter As String
            If tCari.Text = "" Then
                ' An empty search uses an expression that only matches a product whose whole name
                ' is Chr(160), so the picker normally ends up with no rows and is hidden.
                Filter = "nama_produk ='" & Chr(160) & "'"
            Else
                ' Splits at the first separator only: 5*abc gives {"5","ABC"}, abc gives {"ABC"},
                ' and 5* gives {"5",""}.
                Dim Kata() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                ' No separator, or a non-numeric part before it (x*abc), means the whole typed
                ' text is the search term.
                If Kata.Count = 1 Or Not IsNumeric(Kata(0)) Then
                    Filter = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
                Else
                    ' A quantity with nothing after the separator, such as 5*, is treated like an
                    ' empty search.
                    If Kata(1) = "" Then
                        Filter = "nama_produk ='" & Chr(160) & "'"
                    Else
                        Filter = "nama_produk like '%" & Replace(Kata(1), "'", "''") & "%' or kode_produk like '%" & Replace(Kata(1), "'", "''") & "%'"
                    End If
                End If
            End If

            DGV.Filter(Filter)
            ' Hiding the picker when nothing matches is what lets F2, F9, F10 and Delete act on
            ' the receipt list, since those keys test DGV.Visible.
            If DGV.Rows.Count = 0 Then
                DGV.Visible = False
            Else
                DGV.Focus()
                DGV.Visible = True
                DGV.BringToFront()
            End If
        Catch ex As Exception
        End Try
        ' Runs even when filtering throws, so the help line always reflects the current grid
        ' counts.
        Bantuan()
    End Sub

    Private Sub frmTambahMasuk_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Every time the form is shown, products and suppliers are reloaded so entries added
            ' in other forms appear.
            tampil()
            refreshsupplier()
        End If
    End Sub
    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub DGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DGV.CellContextMenuStripNeeded
        If e.RowIndex < 0 Then Exit Sub
        Try
            ' Moving the current row to the right-clicked row first makes cmPilih act on that row
            ' rather than on the previous selection.
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menustripMasuk
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sums the subtotal column of every list row into the grand total label and the total field,
    ''' and renumbers the no column from 1.
    ''' </summary>
    Sub hitung()
        Bantuan()
        Try
            Dim jumlah As Long = 0
            With listDGV
                Dim n As Integer
                For n = 0 To .Rows.Count - 1
                    ' Dots and commas are stripped before conversion so a formatted value like
                    ' 15.000 or 15,000 counts as 15000 whatever the separator.
                    jumlah += CDbl(Regex.Replace(.Item("subtotal", n).Value, "[.,]", ""))
                    ' Writes to dtList by the grid's row index, which holds because listDGV
                    ' columns are not sortable.
                    dtList.Rows(n)("no") = n + 1
                Next
                ltotal.Text = "Total Rp " & FormatNumber(jumlah, 0)
                total = FormatNumber(jumlah, 0)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit-and-pick dialog for the chosen product, prefilled with its current cost as
    ''' both old and new price, quantity 1 and markup unchecked.
    ''' </summary>
    Sub Pilih(dr As DataGridViewRow)
        With dr
            Dim idp As String = .Cells(0).Value
            Dim nama As String = .Cells("nama_produk").Value
            Dim modal As Long = .Cells("harga_pokok").Value
            Dim hargajual As Long = .Cells("harga_jual").Value
            Dim stok As Long = .Cells("stok").Value
            Dim qty As Long = 0
            ' The quantity prefix is parsed the same way as in FilterData; a non-numeric prefix or
            ' none gives 1.
            Dim Kata() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
            If Kata.Count = 1 Or Not IsNumeric(Kata(0)) Then
                qty = 1
                Dim total = modal
            Else
                qty = Kata(0)
                Dim total = modal * qty
            End If
            ' The dialog receives the grid row itself through dr2 and kosongkan, so it works on
            ' the picker row chosen here.
            With frmEditPilihMasuk
                .tNama.Text = nama
                .tLama.Text = modal
                .tBaru.Text = modal
                .tStok.Text = stok
                .tQty.Text = qty
                .dr2 = dr
                .tJual.Text = hargajual
                .cxMarkup.Checked = False
                .tTotal.Text = modal * qty
                .kosongkan(dr)
                Call ShowForm(frmEditPilihMasuk, Me, True)
            End With
        End With
    End Sub

    Private Sub CmPilih_Click(sender As Object, e As EventArgs) Handles cmPilih.Click
        Try
            Pilih(DGV.CurrentRow)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the in-memory receipt and serial tables and binds them to their grids; the tables are
    ''' fields, so this runs once per form instance.
    ''' </summary>
    Private Sub FrmTambahMasuk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Bantuan()
        ' KeyPreview lets the form's KeyDown and KeyPress see keys before the focused control,
        ' which the shortcut keys and the type-anywhere search depend on.
        Me.KeyPreview = True
        'untuk detail penjualan
        With dtList
            With .Columns
                .Add("id_produk")
                .Add("no")
                .Add("nama_produk")
                .Add("markup", GetType(Boolean))
                .Add("modal", GetType(Int32))
                ' Masuk is the incoming unit cost, modal the cost before this receipt and harga
                ' the sale price; subtotal is Masuk times qty, as CmTambah and CmKurang recompute
                ' it.
                .Add("Masuk", GetType(Int32))
                .Add("harga", GetType(Int32))
                .Add("qty", GetType(Int32))
                .Add("subtotal", GetType(Int32))
            End With
        End With
        'untuk tampilkan
        With listDGV
            .DataSource = dtList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' Column lookup by name is not case-sensitive, so NO below finds the no column.
            .Columns("nama_produk").Width = Me.Width / 2
            .Columns("no").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("no").Width = 50
            .Columns("id_produk").Visible = False
            .Columns("modal").Visible = False
        End With

        'dtsn list
        With dtSNList
            With .Columns
                .Add("sn")
                .Add("id_produk")
            End With
        End With

        '' dtsn untuk tampil SN tiap produk
        With dgvSN
            .DataSource = dtSNList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            ' Column 1 is id_produk; it stays in the table so FILTERSN can filter serials by
            ' product.
            .Columns(1).Visible = False
        End With
        Bantuan()
    End Sub

    ''' <summary>
    ''' Empties the receipt list and its serials, resets the supplier to the first entry and the
    ''' total to 0, and returns focus to an empty search.
    ''' </summary>
    Sub KOSONGKAN()
        dtList.Rows.Clear()
        dtSNList.Rows.Clear()
        ' Fails if the supplier list is empty, and hitung and the focus change below then do not
        ' run.
        cSupplier.SelectedIndex = 0
        hitung()
        tCari.Focus()
        tCari.Text = ""
    End Sub

    Sub refreshsupplier()
        ' The whole table stays as DataSource so Simpan can read the address and phone of the
        ' selected supplier by its index.
        cSupplier.DataSource = db.GetDatatable("SELECT nama_supplier,alamat_supplier,telp from tbsupplier")
        cSupplier.DisplayMember = "nama_supplier"
        cSupplier.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Forwards typed characters into the search box when neither the search box nor the supplier
    ''' box has focus, so scanning or typing works without clicking first.
    ''' </summary>
    Private Sub frmTambahMasuk_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If Me.Enabled Then
                'jika textbox pencarian produk belum diklik
                If Not tCari.Focused And Not cSupplier.Focused Then
                    If Asc(e.KeyChar) = Keys.Escape Then Exit Sub
                    If e.KeyChar = Chr(Keys.Back) Then 'tombol backspace
                        ' Backspace removes the last search character; on an empty box Left gets a
                        ' negative length, which the Catch ignores.
                        tCari.Text = Strings.Left(tCari.Text, Len(tCari.Text) - 1)
                    ElseIf e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Tab) Then
                    Else
                        'masukkan text ketik di texboxPencarian, cartPrd otomatis selalu fokus sebagai pencarian
                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            tCari.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If

            ' Ctrl+A arrives as character 1; the forwarding above has already appended it, so it
            ' is trimmed off again before the whole search text is selected.
            If Asc(e.KeyChar) = 1 Then
                If Not tCari.Focused And Not cSupplier.Focused Then
                    tCari.Focus()
                    tCari.Text = Strings.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Enter picks a product, arrows move through whichever grid is active,
    ''' and F-keys and Delete act on the receipt only while the picker is hidden.
    ''' </summary>
    Private Sub frmTambahMasuk_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If Me.Enabled Then
            Try
                Select Case e.KeyCode
                    Case Keys.Enter
                        Dim kode As String
                        ' The search text is split as in FilterData so the code compared below
                        ' excludes the quantity prefix.
                        Dim Kata() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                        If Kata.Count = 1 Or Not IsNumeric(Kata(0)) Then
                            kode = tCari.Text
                        Else
                            kode = Kata(1)
                        End If
                        If DGV.Rows.Count > 1 Then
                            ' A duplicate is assumed when several rows match and the highlighted
                            ' one carries exactly the typed code; the user must then choose among
                            ' the rows with that code.
                            Dim jumlah As Integer = DGV.DataSource.Select("kode_produk='" & Replace(kode, "'", "''") & "'").Length
                            If UCase(DGV.CurrentRow.Cells("kode_produk").Value) = UCase(kode) And jumlah > 1 Then ' jika kode barang duplikat
                                MsgBox("Terdapat " & jumlah & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", MsgBoxStyle.Exclamation, "Duplikasi Kode Barang")
                                kode = DGV.CurrentRow.Cells("kode_produk").Value
                                ' Changing the text refilters through TextChanged first, so the
                                ' exact-code filter on the next line must come after it or it
                                ' would be overwritten; the appended Chr(160) also keeps a
                                ' repeated Enter from matching the code again.
                                tCari.Text &= Chr(160)
                                DGV.Filter("kode_produk='" & Replace(kode, "'", "''") & "'")
                                DGV.Visible = True
                                e.Handled = True
                                Exit Sub
                            End If
                        End If
                        Pilih(DGV.CurrentRow)
                        e.Handled = True
                    Case Keys.Down
                        If DGV.Visible Then
                            With DGV
                                .Focus()
                                ' setBaris is a CustomDatagrid member; moving past the first or
                                ' last row is left to it and to the Catch below.
                                .setBaris(.CurrentRow.Index + 1)
                                e.Handled = True
                            End With
                        ElseIf tCari.Focused Then
                            With listDGV
                                .Focus()
                                .setBaris(.CurrentRow.Index + 1)
                                e.Handled = True
                            End With
                        End If
                    Case Keys.Up
                        If DGV.Visible Then
                            With DGV
                                .Focus()
                                .setBaris(.CurrentRow.Index - 1)
                                e.Handled = True
                            End With
                        ElseIf tCari.Focused Then
                            With listDGV
                                .Focus()
                                .setBaris(.CurrentRow.Index - 1)
                                e.Handled = True
                            End With
                        End If
                    Case Keys.F1
                        bBaru.PerformClick()
                    Case Keys.F2
                        If Not DGV.Visible Then
                            cmEdit.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.F9
                        If Not DGV.Visible Then
                            bSimpan.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.F10
                        If Not DGV.Visible Then
                            bCetak.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.Delete
                        If Not DGV.Visible Then
                            cmHapus.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.Apps
                        If DGV.Visible Then
                            ' The context menu is placed at a quarter of the form width, just
                            ' under column 2 of the current row, so it opens near the keyboard
                            ' selection.
                            Dim rect As Rectangle = DGV.GetCellDisplayRectangle(2, DGV.CurrentRow.Index, True)
                            Dim X As Integer = Me.Left + (Me.Width / 4)
                            Dim Y As Integer = (Me.Top + DGV.Top) + rect.Location.Y + rect.Height
                            menustripMasuk.Show(X, Y)
                            menustripMasuk.Items(0).Select()
                        Else
                            Dim rect As Rectangle = listDGV.GetCellDisplayRectangle(2, listDGV.CurrentRow.Index, True)
                            Dim X As Integer = Me.Left + (Me.Width / 4)
                            Dim Y As Integer = (Me.Top + listDGV.Parent.Top) + rect.Location.Y + rect.Height
                            menudaftarMasuk.Show(X, Y)
                            menudaftarMasuk.Items(0).Select()
                        End If
                End Select
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the current receipt line after confirmation, together with every serial typed for
    ''' that product.
    ''' </summary>
    Private Sub CmHapus_Click(sender As Object, e As EventArgs) Handles cmHapus.Click
        Try
            If listDGV.CurrentRow.Index < 0 Then Exit Sub
            ' With the serial grid focused and more than one serial shown, single serials must be
            ' removed through the edit dialog instead of deleting the whole line.
            If dgvSN.Focused And dgvSN.RowCount > 1 Then
                MsgBox("Silahkan hapus lewat menu edit atau tekan F2 pada daftar Masuk", MsgBoxStyle.Exclamation, "Peringatan")
                Exit Sub
            End If
            If MsgBox("Hapus " & listDGV.CurrentRow.Cells("nama_produk").Value & " dari daftar", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Daftar") = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim dr As DataRow
            Dim cek As String = listDGV.CurrentRow.Cells("id_produk").Value
            ' Serials are matched by product id, so all serials for that product go even if the
            ' product appears on more than one line.
            For Each dr In dtSNList.Select("id_produk='" & cek & "'")
                dr.Delete()
            Next
            ' Removes by the grid's row index, which matches dtList because the list is never
            ' sorted.
            dtList.Rows.Remove(dtList.Rows(listDGV.CurrentRow.Index))
            hitung()
            listDGV.setBaris(listDGV.CurrentRow.Index)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes the serials currently shown in dgvSN, which FILTERSN limits to the selected product
    ''' without placeholder dashes, to the edit dialog in a new one-column table, then opens it for
    ''' the selected line.
    ''' </summary>
    Private Sub CmEdit_Click(sender As Object, e As EventArgs) Handles cmEdit.Click
        frmEditPilihMasuk.dt = New DataTable
        frmEditPilihMasuk.dt.Columns.Add("sn")
        frmEditPilihMasuk.DGVSN.DataSource = frmEditPilihMasuk.dt
        Dim i As Integer
        For i = 0 To dgvSN.RowCount - 1
            frmEditPilihMasuk.dt.Rows.Add(dgvSN.Rows(i).Cells("sn").Value)
        Next
        frmEditPilihMasuk.edit(listDGV.CurrentRow)
        Call ShowForm(frmEditPilihMasuk, Me, True)
    End Sub

    Private Sub listDGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles listDGV.CellContextMenuStripNeeded
        If e.RowIndex < 0 Then Exit Sub
        Try
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menudaftarMasuk
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub
    Private Sub Menudaftar_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles menudaftarMasuk.Opening

    End Sub

    Private Sub menudaftar_KeyDown(sender As Object, e As KeyEventArgs) Handles menudaftarMasuk.KeyDown
        If e.KeyData = Keys.Apps Then
            menudaftarMasuk.Close()
        End If
    End Sub

    Private Sub frmTambahMasuk_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While the product picker is showing, closing only clears the search, which hides the
        ' picker; the form itself closes only after confirmation.
        If DGV.Visible Then
            e.Cancel = True
            tCari.Text = ""
        Else
            If MsgBox("Keluar dari form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Tutup Form") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub menu_KeyDown(sender As Object, e As KeyEventArgs) Handles menustripMasuk.KeyDown
        If e.KeyData = Keys.Apps Then
            menustripMasuk.Close()
        End If
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Try
            Pilih(DGV.CurrentRow)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub listDGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles listDGV.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        cmEdit.PerformClick()
    End Sub

    ''' <summary>
    ''' Page Up and Page Down on the receipt list change the quantity of the selected line by one.
    ''' </summary>
    Private Sub listDGV_KeyDown(sender As Object, e As KeyEventArgs) Handles listDGV.KeyDown
        Select Case e.KeyCode
            Case Keys.PageDown
                cmKurang.PerformClick()
                e.Handled = True
            Case Keys.PageUp
                cmTambah.PerformClick()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Adds one to the selected line's quantity and recomputes its subtotal from the incoming cost;
    ''' refused while the serial grid is visible, since serials fix the count.
    ''' </summary>
    Private Sub CmTambah_Click(sender As Object, e As EventArgs) Handles cmTambah.Click
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", MsgBoxStyle.Exclamation, "Kesalahan")
                Exit Sub
            End If
            Dim index As Integer = listDGV.CurrentRow.Index
            If index < 0 Then Exit Sub
            With dtList
                ' Nomer converts the stored value to a number before the arithmetic.
                .Rows(index)("qty") = Nomer(.Rows(index)("qty")) + 1
                .Rows(index)("subtotal") = Nomer(.Rows(index)("Masuk")) * Nomer(.Rows(index)("qty"))
            End With
            hitung()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeping columns unsortable keeps grid row indexes equal to dtList row indexes, which hitung,
    ''' CmTambah, CmKurang and CmHapus rely on.
    ''' </summary>
    Private Sub listDGV_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles listDGV.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub CmKurang_Click(sender As Object, e As EventArgs) Handles cmKurang.Click
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", MsgBoxStyle.Exclamation, "Kesalahan")
                Exit Sub
            End If
            Dim index As Integer = listDGV.CurrentRow.Index

            If index < 0 Then Exit Sub
            With dtList
                ' Going from quantity 1 to 0 deletes the line through cmHapus, which asks for
                ' confirmation first, instead of storing a zero quantity.
                If Nomer(.Rows(index)("qty")) - 1 = 0 Then
                    cmHapus.PerformClick()
                    Exit Sub
                End If
                .Rows(index)("qty") = Nomer(.Rows(index)("qty")) - 1
                .Rows(index)("subtotal") = Nomer(.Rows(index)("Masuk")) * Nomer(.Rows(index)("qty"))
            End With
            hitung()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment dialog with the grand total; the change field starts at minus the total,
    ''' for example -150000 for a 150000 receipt with nothing paid yet.
    ''' </summary>
    Sub proses()
        frmBayarMasuk.tTotal.Text = total
        frmBayarMasuk.tKembali.Text = -total
        ShowForm(frmBayarMasuk, Me, True)
    End Sub

    ''' <summary>
    ''' Writes the receipt header, one detail row per line, product stock and price updates, stock
    ''' movement entries and serial rows as one concatenated SQL text, then executes it once.
    ''' </summary>
    Public Sub Simpan(bayar As Integer)
        With db
            Dim faktur = .Notis("tbMasuk", "faktur", "MS", 10)
            Dim sql = ""
            .Add()
            ' Every statement built below carries this same faktur, tying details, movements and
            ' serials to the header.
            .Items("faktur", faktur, False)
            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
            .Items("total", total, False)
            .Items("bayar", bayar, False)
            .Items("pembayaran", "Tunai", False)
            .Items("nama_supplier", cSupplier.Text, False)
            ' The first supplier entry is saved with dashes for address and phone instead of
            ' values looked up from the supplier table.
            If cSupplier.SelectedIndex = 0 Then
                .Items("alamat_supplier", "-", False)
                .Items("telp", "-", False)
                .Items("keterangan", "-", False)
            Else
                .Items("alamat_supplier", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("alamat_supplier"), False)
                .Items("telp", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("telp"), False)
                .Items("keterangan", "-", False)
            End If
            .Items("operator", Log.Username, False)
            sql += .Update("tbMasuk")

            For Each dr As DataRow In dtList.Rows
                ' The picker's table supplies category, code and the stock before this receipt; a
                ' product not in it, such as one no longer aktif, makes the index (0) fail.
                Dim drtam As DataRow = DGV.DataSource.Select("id_produk='" & dr("id_produk") & "'")(0)
                .Add()
                .Items("faktur", faktur, False)
                .Items("id_produk", dr("id_produk"), False)
                .Items("nama_produk", dr("nama_produk").ToString, False)
                .Items("kategori", drtam("kategori"), False)
                .Items("kode_produk", drtam("kode_produk"), False)
                .Items("harga_pokok", dr("Masuk"), False)
                .Items("harga_jual", dr("harga"), False)
                .Items("qty", dr("qty"), False)
                .Items("total", dr("subtotal"), False)
                sql += .Update("tbdetailMasuk")
                .Edit("id_produk='" & dr("id_produk") & "'")
                .Items("stok", "stok+" & dr("qty"), True)
                .Items("harga_jual", dr("harga"), False)

                ' With markup set, the new cost is a weighted average of old stock and incoming
                ' units: old cost 1000 with stock 4 plus 2 units at 1500 gives (4000+3000)/6,
                ' about 1166.67.
                If dr("markup") = True Then
                    Dim harga_pokok As String = (dr("modal") * drtam("stok") + (dr("Masuk") * dr("qty"))) / (drtam("stok") + dr("qty"))
                    ' When stock plus quantity is 0 the division gives NaN; the check catches it
                    ' and the incoming cost is stored instead.
                    If harga_pokok = "NaN" Then harga_pokok = dr("Masuk")
                    .Items("harga_pokok", harga_pokok, False)
                Else
                    .Items("harga_pokok", dr("Masuk"), False)
                End If
                sql += .Update("tbproduk")
                ' The stock movement text for this line is added to the same batch, so it is
                ' executed together with the stock update.
                sql += SetMutasi(faktur, dr("id_produk"), "Masuk", dr("qty"))
                ' Products that already have serials typed keep them; for any other product one
                ' placeholder serial "-" is added per unit, so every unit gets a serial row.
                If dtSNList.Select("id_produk='" & dr("id_produk") & "'").Length <> 0 Then
                    Continue For
                End If
                For i As Object = 1 To dr("qty")
                    dtSNList.Rows.Add("-", dr("id_produk"))
                Next
            Next
            ' Each serial row, placeholder or real, is written twice: once against the receipt and
            ' once into the product serial table.
            For Each dSN As DataRow In dtSNList.Rows
                .Add()
                .Items("faktur", faktur, False)
                .Items("sn", dSN.Item("sn"), False)
                .Items("id_produk", dSN.Item("id_produk"), False)
                sql += .Update("tbsnMasuk")
                .Add()
                .Items("sn", dSN.Item("sn"), False)
                .Items("id_produk", dSN.Item("id_produk"), False)
                sql += .Update("tbsnproduk")
            Next
            .Execute(sql, True, True, True)

            ' Printing errors are caught separately, so a missing printer does not undo the save
            ' that has already run.
            If cCetak.Checked = True Then
                Try
                    CetakFakturMasuk(faktur, False, "")
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
                End Try
            End If
            KOSONGKAN()
            ' Reloads products so the picker shows the new stock and prices for the next receipt.
            tampil()
            MsgBox("Berhasil disimpan", MsgBoxStyle.Information, "Masuk")
        End With
    End Sub

    Private Sub bEdit_Click(sender As Object, e As EventArgs) Handles bEdit.Click
        cmEdit.PerformClick()
    End Sub

    Private Sub bBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        If MsgBox("Reset daftar penjualan", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Penjualan") = MsgBoxResult.No Then Exit Sub
        KOSONGKAN()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call ShowForm(frmTambahSupplier, Me, True)
    End Sub

    Private Sub bTambahProduk_Click(sender As Object, e As EventArgs) Handles bTambahProduk.Click
        Call ShowForm(frmTambahProduk, Me, True)
    End Sub
    Private Sub bTambahProduk_KeyDown(sender As Object, e As KeyEventArgs) Handles bTambahProduk.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        cmHapus.PerformClick()
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    ''' <summary>
    ''' Both buttons share proses and differ only in the print checkbox, which Simpan reads when
    ''' deciding to print.
    ''' </summary>
    Private Sub bCetak_Click(sender As Object, e As EventArgs) Handles bCetak.Click
        cCetak.Checked = True
        proses()
    End Sub

    Private Sub bSimpan_Click_1(sender As Object, e As EventArgs) Handles bSimpan.Click
        cCetak.Checked = False
        proses()

    End Sub


    ''' <summary>
    ''' Rebuilds the help line from the current state: which grids have rows while the form is
    ''' enabled, or which dialog is open while it is disabled.
    ''' </summary>
    Public Sub Bantuan()
        Dim pesanInfo() As String = {
          "Ketikan nama produk atau kode produk ataupun Scan barcode produk! ",
                  "Tekan [ENTER] untuk memilih! ",
                  "Tekan [F2] untuk edit,",
                  "[F10]/[F9]/[ENTER] untuk simpan,",
                  "[DEL] untuk hapus,",
          "[F1] untuk reset! ",
          "Masukkkan qty/jumlah kemudian tekan [ENTER] atau tekan [ESC] untuk batal!",
                  "Masukkan jumlah bayar kemudian tekan [ENTER] untuk melanjutkan!"}

        lInfo.Text = ""
        If Me.Enabled Then
            ' The typing hint appears only when both the picker and the receipt list are empty;
            ' the other messages are appended after each other.
            If DGV.RowCount = 0 And listDGV.RowCount = 0 Then
                lInfo.Text &= pesanInfo(0)
            End If
            If DGV.RowCount > 0 Then
                lInfo.Text &= pesanInfo(1)
            End If
            If listDGV.RowCount > 0 Then
                lInfo.Text &= pesanInfo(2)
                lInfo.Text &= pesanInfo(3)
                lInfo.Text &= pesanInfo(4)
                lInfo.Text &= pesanInfo(5)
            End If
        Else
            If frmEditPilihMasuk.Visible Then
                lInfo.Text &= pesanInfo(6)
            End If
            If frmBayarMasuk.Visible Then
                lInfo.Text &= pesanInfo(7)
            End If
        End If
    End Sub

    Private Sub bCetakUlang_Click(sender As Object, e As EventArgs) Handles bCetakUlang.Click
        Try
            ' Reprints the receipt whose faktur sorts last; an empty table throws, and the message
            ' covers that as well as printer errors.
            CetakFakturMasuk(db.GetDatatable("select faktur from tbMasuk order by faktur desc limit 1")(0)(0), False, "")
        Catch ex As Exception
            MsgBox("Tidak ada transaksi sebelumnya atau printer tidak ditemukan", MsgBoxStyle.Exclamation, "Gagal Cetak")
        End Try
    End Sub
    Private Sub cmPilih_EnabledChanged(sender As Object, e As EventArgs) Handles cmPilih.EnabledChanged
        Bantuan()
    End Sub

    Private Sub listDGV_SelectionChanged(sender As Object, e As EventArgs) Handles listDGV.SelectionChanged
        FILTERSN()
    End Sub

    ''' <summary>
    ''' Shows in dgvSN only the serials of the selected line's product, leaving out the "-"
    ''' placeholders.
    ''' </summary>
    Sub FILTERSN()
        Try
            If listDGV.CurrentRow.Index < 0 Then Exit Sub
            dgvSN.Filter("id_produk='" & listDGV.CurrentRow.Cells(0).Value & "' and sn<>'-'")
            ' A filter that leaves no rows raises no RowStateChanged, so the visibility follows here.
            dgvSN.Visible = dgvSN.Rows.Count > 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles focus for both grids and marks the focused one with an orange-red selection, so it
    ''' is clear which grid Delete and the arrow keys act on.
    ''' </summary>
    Private Sub dgvSN_GotFocus(sender As Object, e As EventArgs) Handles dgvSN.GotFocus, listDGV.GotFocus
        If sender.name = dgvSN.Name Then
            listDGV.DefaultCellStyle.SelectionBackColor = DGV.DefaultCellStyle.SelectionBackColor
            dgvSN.DefaultCellStyle.SelectionBackColor = Color.OrangeRed
        Else
            dgvSN.DefaultCellStyle.SelectionBackColor = DGV.DefaultCellStyle.SelectionBackColor
            listDGV.DefaultCellStyle.SelectionBackColor = Color.OrangeRed
        End If
    End Sub

    Private Sub dgvSN_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSN.KeyDown
        If e.KeyCode = Keys.Left Then
            ' Left from the serial grid returns to the receipt list, but only while the picker is
            ' hidden.
            If Not DGV.Visible Then listDGV.Focus()
        End If
    End Sub

    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        Try
            ' The serial grid is shown only while its filtered view has rows, so products without
            ' serials show no side panel.
            dgvSN.Visible = dgvSN.Rows.Count > 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub listDGV_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles listDGV.RowStateChanged
        ' An empty receipt list also hides the serial grid, since there is no line for it to
        ' belong to.
        If listDGV.Rows.Count = 0 Then dgvSN.Visible = False
    End Sub
End Class
