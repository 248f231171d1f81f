Imports System.Text.RegularExpressions
Imports System.ComponentModel

''' <summary>
''' Runs the purchase screen. DGV lists active products filtered by the search box, and choosing one
''' hands its values to frmEditPilihBeli. The chosen lines collect in dtList, shown by listDGV,
''' while their serial numbers collect in dtSNList, shown by dgvSN. A search text may start with a
''' quantity and the * separator, which FilterData and the Enter handler strip before matching.
''' hitung keeps row numbers and the total in step with dtList after every change, and proses hands
''' that total to frmBayarBeli. Simpan gathers the header, detail, stock, cost and serial text into
''' one string, passes it to a single Execute call, then resets and reloads the screen.
''' </summary>
Public Class frmTambahBeli
    ''' <summary>
    ''' Purchase lines. Grid row index i is taken to be dtList row i by hitung, CmHapus, CmTambah
    ''' and CmKurang; listDGV_ColumnAdded keeps that true by making every column unsortable.
    ''' </summary>
    Public dtList As New DataTable
    Public dtSN As New DataTable
    ''' <summary>
    ''' Serial numbers for every line, one row per unit, keyed by id_produk; dgvSN shows only the
    ''' current line's real serials through FILTERSN.
    ''' </summary>
    Public dtSNList As New DataTable
    ''' <summary>
    ''' Separator between an optional leading quantity and the search text, as in 3*charger.
    ''' </summary>
    Dim Pengali As String = "*"
    ''' <summary>
    ''' Grand total set by hitung and read by proses and Simpan.
    ''' </summary>
    Dim total As Integer
    Private Sub listDGV_SizeChanged(sender As Object, e As EventArgs)
        Try
            listDGV.Columns("nama_produk").Width = Me.Width
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the product grid and resets the search; the screen calls it whenever it becomes
    ''' visible and again after each save, so stok and cost in DGV reflect the last save.
    ''' </summary>
    Sub tampil()
        With DGV
            dtSN = db.GetDatatable("select * from tbsnproduk ")
            ' Simpan later looks up kategori, kode_produk and the pre-purchase stok in this
            ' DataSource, so these columns must stay in the select.
            .DataSource = db.GetDatatable("select id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,stok,csn from tbproduk  where  status='aktif'")
            .ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray
            .BackgroundColor = Color.Beige
            .DefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 12)
            .Columns("csn").Visible = False
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = Me.Width / 2.5
            .Columns("id_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' A zero width keeps id_produk out of sight while leaving it in the row, where Pilih
            ' reads it as Cells(0).
            ' .NET raises a width of 0 to MinimumWidth; Mono throws on it, so MinimumWidth is given.
            .Columns("id_produk").Width = .Columns("id_produk").MinimumWidth
            tCari.Text = ""
            ' Setting an already empty tCari to "" raises no TextChanged, so the filter is applied
            ' explicitly here.
            FilterData()
        End With
    End Sub
    ''' <summary>
    ''' Applies the search box to DGV and shows DGV only when something matches. For "3*SAMSUNG" the
    ''' text splits into "3" and "SAMSUNG"; the prefix is numeric, so only SAMSUNG is searched.
    ''' "ABC*DEF" has a non-numeric prefix and is searched whole. "3*" leaves nothing to search.
    ''' </summary>
    Sub FilterData()
        Try
            Dim sKr As String
            If tCari.Text = "" Then
                ' An empty box becomes a filter on a name equal to a lone Chr(160) character,
                ' which ordinary names won't equal, so DGV ends up empty and hidden.
                sKr = "nama_produk ='" & Chr(160) & "'"
            Else
                ' Split with limit 2 keeps any further * inside the search part.
                Dim bagian() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                If bagian.Count = 1 Or IsNumeric(bagian(0)) = False Then
                    sKr = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
                Else
                    If bagian(1) = "" Then
                        sKr = "nama_produk ='" & Chr(160) & "'"
                    Else
                        sKr = "nama_produk like '%" & Replace(bagian(1), "'", "''") & "%' or kode_produk like '%" & Replace(bagian(1), "'", "''") & "%'"
                    End If
                End If
            End If
            DGV.Filter(sKr)
            ' Hiding DGV here is what switches the keyboard handlers (F2, F9, F10, Delete, arrows)
            ' from the search results over to the purchase list.
            If DGV.Rows.Count = 0 Then
                DGV.Visible = False
            Else
                DGV.Focus()
                DGV.Visible = True
                DGV.BringToFront()
            End If
        Catch ex As Exception

        End Try
        Bantuan()
    End Sub

    ''' <summary>
    ''' Reloading products and suppliers on every show picks up products or suppliers added from the
    ''' + buttons.
    ''' </summary>
    Private Sub frmTambahBeli_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Call tampil()
            Call refreshsupplier()
        End If
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        Call FilterData()
    End Sub
    ''' <summary>
    ''' Right-clicking a result first passes its row to setBaris, so the Pilih menu acts on the row
    ''' under the mouse.
    ''' </summary>
    Private Sub DGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DGV.CellContextMenuStripNeeded
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Try
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menustripbeli
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the total and renumbers the no column. Each subtotal has dots and commas stripped
    ''' before being added, so grid rows of 150000 and 25000 give 175000, shown with thousands
    ''' grouping after "Total Rp".
    ''' </summary>
    Sub hitung()
        Bantuan()
        Try
            Dim grandTotal As Long
            grandTotal = 0
            With listDGV
                For i As Integer = 0 To .Rows.Count - 1
                    grandTotal += Regex.Replace(.Item("subtotal", i).Value, "[.,]", "")
                    ' Writes to dtList by the grid index, which only lines up because the grid
                    ' rows are never sorted.
                    dtList.Rows(i).Item("no") = i + 1
                Next
            End With
            ltotal.Text = "Total Rp " & FormatNumber(grandTotal, 0)
            total = FormatNumber(grandTotal, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens frmEditPilihBeli for a product row. The form starts at the quantity of an n* prefix
    ''' (else 1), with old and new price both set to the current cost and markup unchecked, and dr2
    ''' gives it the source row.
    ''' </summary>
    Sub Pilih(dr As DataGridViewRow)
        Dim i As Long, harga As Long, subtotal As Long, namaP, id As String, harga_j As Long, modal As Long, qty As Long
        With dr
            id = .Cells(0).Value
            namaP = .Cells("nama_produk").Value
            harga = .Cells("harga_pokok").Value
            harga_j = .Cells("harga_jual").Value
            qty = .Cells("stok").Value
            modal = 0
        End With
        Dim bagian() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
        If bagian.Count = 1 Or IsNumeric(bagian(0)) = False Then
            i = 1
            subtotal = harga
        Else
            i = bagian(0)
            subtotal = harga * i
        End If
        ' Fields are filled before kosongkan and ShowForm run, so the sub-form opens with this
        ' product's values.
        With frmEditPilihBeli
            .tNama.Text = namaP
            .tLama.Text = harga
            .tBaru.Text = harga
            .tStok.Text = qty
            .tQty.Text = i
            .dr2 = dr
            .tJual.Text = harga_j
            .cxMarkup.Checked = False
            .tTotal.Text = subtotal
            .kosongkan(dr)
            ShowForm(frmEditPilihBeli, Me, True)
        End With
    End Sub

    ''' <summary>
    ''' Any failure, such as no current row, is swallowed and nothing opens.
    ''' </summary>
    Private Sub CmPilih_Click(sender As Object, e As EventArgs) Handles cmPilih.Click
        Try
            With DGV
                Pilih(.CurrentRow)
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form's KeyPress and KeyDown handlers see keys first, whichever control
    ''' has focus; that is how typing anywhere reaches the search box.
    ''' </summary>
    Private Sub FrmTambahBeli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Bantuan()
        Me.KeyPreview = True
        With dtList
            With .Columns
                .Add("id_produk")
                .Add("no")
                .Add("nama_produk")
                ' markup decides in Simpan whether the new cost is averaged with the old one;
                ' modal holds the old cost for that average and stays hidden.
                .Add("markup", GetType(Boolean))
                .Add("modal", GetType(Integer))
                .Add("beli", GetType(Integer))
                .Add("harga", GetType(Integer))
                .Add("qty", GetType(Integer))
                .Add("subtotal", GetType(Integer))
            End With
        End With
        With listDGV
            .DataSource = dtList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' Columns must exist before they are styled, so DataSource is bound first.
            .Columns("nama_produk").Width = Me.Width / 2
            .Columns("no").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("no").Width = 50
            .Columns("id_produk").Visible = False
            .Columns("modal").Visible = False
        End With

        With dtSNList
            With .Columns
                .Add("sn")
                .Add("id_produk")
            End With
        End With

        With dgvSN
            .DataSource = dtSNList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            ' Column 1 is id_produk, kept only for filtering by product.
            .Columns(1).Visible = False
        End With
        Bantuan()
    End Sub

    ''' <summary>
    ''' Clears the list and its serials for a new purchase and returns to the first supplier, which
    ''' Simpan treats as having no address or phone. hitung then shows a zero total.
    ''' </summary>
    Sub KOSONGKAN()
        dtList.Rows.Clear()
        dtSNList.Rows.Clear()
        cSupplier.SelectedIndex = 0
        Call hitung()
        tCari.Focus()
        tCari.Text = ""
    End Sub

    ''' <summary>
    ''' Index 0 is selected straight away; Simpan writes "-" for address and phone when that first
    ''' entry is chosen.
    ''' </summary>
    Sub refreshsupplier()
        cSupplier.DataSource = db.GetDatatable("SELECT nama_supplier,alamat_supplier,telp from tbsupplier")
        cSupplier.DisplayMember = "nama_supplier"
        cSupplier.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Sends typing to the search box when focus is elsewhere, so scanning or typing over a grid
    ''' still searches. Backspace drops the last character, Enter and Tab are left to KeyDown, and a
    ''' selection is replaced by the typed character.
    ''' </summary>
    Private Sub frmTambahBeli_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Me.Enabled Then
                If Not tCari.Focused And Not cSupplier.Focused Then
                    If Asc(e.KeyChar) = Keys.Escape Then Exit Sub
                    If e.KeyChar = ChrW(Keys.Back) Then
                        tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    ElseIf Not e.KeyChar = ChrW(Keys.Return) And Not e.KeyChar = ChrW(Keys.Tab) Then
                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            tCari.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            ' When focus was outside tCari and cSupplier, the branch above has already appended this
            ' character, so Left(..., Len - 1) takes it off again before all text is selected.
            If Asc(e.KeyChar) = 1 Then
                If tCari.Focused = False And cSupplier.Focused = False Then
                    tCari.Focus()
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmTambahBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Me.Enabled Then
            Try
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Quantity prefix is stripped the same way as in FilterData, so c is the
                        ' bare code or name typed or scanned.
                        Dim c As String, bagian() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                        If bagian.Count = 1 Or IsNumeric(bagian(0)) = False Then
                            c = tCari.Text
                        Else
                            c = bagian(1)
                        End If
                        ' With one result or none, Enter picks the current row directly; with
                        ' none, CurrentRow is Nothing and the Catch absorbs it.
                        If DGV.Rows.Count <= 1 Then
                            Pilih(DGV.CurrentRow)
                        Else
                            With DGV.CurrentRow
                                ' An exact code match while several rows are listed means the code
                                ' is shared, so the user must choose among them.
                                Dim jumlah As Integer = DGV.DataSource.Select("kode_produk='" & Replace(c, "'", "''") & "'").Length
                                If UCase(.Cells("kode_produk").Value) = UCase(c) And jumlah > 1 Then
                                    MsgBox("Terdapat " & jumlah & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", vbExclamation, "Duplikasi Kode Barang")
                                    c = DGV.CurrentRow.Cells("kode_produk").Value
                                    ' Appending Chr(160) raises TextChanged and runs FilterData
                                    ' first; the code filter on the next line then replaces that
                                    ' result. The trailing character also makes c differ from the
                                    ' code on the next Enter, so that press falls through to
                                    ' Pilih.
                                    tCari.Text &= Chr(160)
                                    DGV.Filter("kode_produk='" & Replace(c, "'", "''") & "'")
                                    ' Made visible again because FilterData may have hidden DGV
                                    ' just before.
                                    DGV.Visible = True
                                Else
                                    Pilih(DGV.CurrentRow)
                                End If
                            End With
                        End If
                        e.Handled = True
                    Case Keys.Down
                        If DGV.Visible Then
                            With DGV
                                .Focus()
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
                        Call bBaru.PerformClick()
                    Case Keys.F2
                        ' F2, F9, F10 and Delete act only when the result grid is hidden, so they
                        ' never touch the purchase list while a search is open.
                        If DGV.Visible = False Then
                            cmEdit.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.F9
                        If DGV.Visible = False Then
                            bSimpan.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.F10
                        If DGV.Visible = False Then
                            bCetak.PerformClick()
                            e.Handled = True
                        End If
                    Case Keys.Delete
                        If DGV.Visible = False Then
                            cmHapus.PerformClick()
                            e.Handled = True
                        End If
                    ' The Apps key opens the matching context menu under the current row's third
                    ' cell, a quarter of the form's width from its left edge, with the first item
                    ' selected.
                    Case Keys.Apps
                        Dim x, y As Integer
                        If DGV.Visible Then
                            Dim rc = DGV.GetCellDisplayRectangle(2, DGV.CurrentRow.Index, True)
                            x = Me.Left + Me.Width / 4
                            y = Me.Top + DGV.Top + rc.Location.Y + rc.Height
                            menustripbeli.Show(x, y)
                            menustripbeli.Items.Item(0).Select()
                        Else
                            Dim rc = listDGV.GetCellDisplayRectangle(2, listDGV.CurrentRow.Index, True)
                            x = Me.Left + Me.Width / 4
                            y = Me.Top + listDGV.Parent.Top + rc.Location.Y + rc.Height
                            menudaftarbeli.Show(x, y)
                            menudaftarbeli.Items.Item(0).Select()
                        End If
                End Select
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Removes the current purchase line and every dtSNList row with its id_produk, after a Yes/No
    ''' confirmation (4 + 32 is Yes/No with a question icon).
    ''' </summary>
    Private Sub CmHapus_Click(sender As Object, e As EventArgs) Handles cmHapus.Click
        Try
            If listDGV.CurrentRow.Index < 0 Then Exit Sub
            ' With the serial grid focused and more than one serial shown, deletion goes through
            ' the edit form instead, so a single serial is not mistaken for the whole line.
            If dgvSN.Focused And dgvSN.RowCount > 1 Then
                MsgBox("Silahkan hapus lewat menu edit atau tekan F2 pada daftar pembelian", vbExclamation, "Peringatan")
            ElseIf MsgBox("Hapus " & listDGV.CurrentRow.Cells("nama_produk").Value & " dari daftar", 4 + 32, "Hapus Daftar") = vbNo Then
            Else
                Dim id As String
                id = listDGV.CurrentRow.Cells("id_produk").Value
                ' The id goes into a Select string, so a product's serials are removed before its
                ' line is.
                Dim snarray() As DataRow = dtSNList.Select("id_produk='" & id & "'")
                For Each row As DataRow In snarray
                    row.Delete()
                Next

                ' The grid index is used as the dtList index, which relies on the unsorted grid.
                dtList.Rows.Remove(dtList.Rows(listDGV.CurrentRow.Index))
                Call hitung()
                listDGV.setBaris(listDGV.CurrentRow.Index)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes the serials currently shown in dgvSN, already narrowed to this line by FILTERSN, to
    ''' frmEditPilihBeli in a fresh one-column table, then opens it on the current line.
    ''' </summary>
    Private Sub CmEdit_Click(sender As Object, e As EventArgs) Handles cmEdit.Click

        frmEditPilihBeli.dt = New DataTable
        frmEditPilihBeli.dt.Columns.Add("sn")
        frmEditPilihBeli.DGVSN.DataSource = frmEditPilihBeli.dt
        For i As Integer = 0 To dgvSN.RowCount - 1
            frmEditPilihBeli.dt.Rows.Add(dgvSN.Rows(i).Cells("sn").Value)
        Next

        frmEditPilihBeli.edit(listDGV.CurrentRow)
        ShowForm(frmEditPilihBeli, Me, True)

    End Sub

    Private Sub listDGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles listDGV.CellContextMenuStripNeeded
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Try
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menudaftarbeli
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub
    Private Sub Menudaftar_Opening(sender As Object, e As CancelEventArgs) Handles menudaftarbeli.Opening

    End Sub
    Private Sub menudaftar_KeyDown(sender As Object, e As KeyEventArgs) Handles menudaftarbeli.KeyDown
        If e.KeyData = Keys.Apps Then menudaftarbeli.Close()
    End Sub

    ''' <summary>
    ''' While search results are showing, a close request only clears the search; otherwise the user
    ''' confirms before leaving.
    ''' </summary>
    Private Sub frmTambahBeli_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DGV.Visible Then
            e.Cancel = True
            tCari.Text = ""
        ElseIf MsgBox("Keluar dari form ini?", 4 + 32, "Tutup Form") = vbNo Then
            e.Cancel = True
        End If
    End Sub

    Private Sub menu_KeyDown(sender As Object, e As KeyEventArgs) Handles menustripbeli.KeyDown
        If e.KeyData = Keys.Apps Then menustripbeli.Close()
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

    Private Sub listDGV_KeyDown(sender As Object, e As KeyEventArgs) Handles listDGV.KeyDown
        Select Case e.KeyCode
            Case Keys.PageUp
                cmTambah.PerformClick()
                e.Handled = True
            Case Keys.PageDown
                cmKurang.PerformClick()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Adds one unit and recomputes the line, e.g. beli 50000 and qty 2 become qty 3 and subtotal
    ''' 150000. A visible dgvSN means the line has serials, so its quantity is left alone.
    ''' </summary>
    Private Sub CmTambah_Click(sender As Object, e As EventArgs) Handles cmTambah.Click
        Dim row As Integer
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", vbExclamation, "Kesalahan")
            Else
                row = listDGV.CurrentRow.Index
                If row < 0 Then Exit Sub
                With dtList
                    .Rows(row)("qty") = Nomer(.Rows(row)("qty")) + 1
                    .Rows(row)("subtotal") = Nomer(.Rows(row)("beli")) * Nomer(.Rows(row)("qty"))
                End With
                Call hitung()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unsortable columns keep grid row order equal to dtList row order, which the index-based
    ''' handlers depend on.
    ''' </summary>
    Private Sub listDGV_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles listDGV.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Removes one unit; a line that would reach zero goes to cmHapus instead, which asks before
    ''' removing it, so qty never drops to 0 here.
    ''' </summary>
    Private Sub CmKurang_Click(sender As Object, e As EventArgs) Handles cmKurang.Click
        Dim row As Integer
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", vbExclamation, "Kesalahan")
            Else
                row = listDGV.CurrentRow.Index
                If row < 0 Then Exit Sub
                With dtList
                    If Nomer(.Rows(row)("qty")) - 1 = 0 Then
                        cmHapus.PerformClick()
                        Exit Sub
                    End If
                    .Rows(row)("qty") = Nomer(.Rows(row)("qty")) - 1
                    .Rows(row)("subtotal") = Nomer(.Rows(row)("beli")) * Nomer(.Rows(row)("qty"))
                End With
                Call hitung()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The change field starts at minus the total, as nothing has been paid yet.
    ''' </summary>
    Sub proses()
        frmBayarBeli.tTotal.Text = total
        frmBayarBeli.tKembali.Text = -total
        ShowForm(frmBayarBeli, Me, True)
    End Sub

    ''' <summary>
    ''' Turns the purchase into one combined text and runs it with a single Execute call. The text
    ''' holds the header, then for each line a detail row, a product update and the SetMutasi text,
    ''' then two rows per serial. Printing and the reset follow only once Execute returns.
    ''' </summary>
    Sub Simpan(bayar As Integer)
        Dim noF, sql, kodeP As String
        Dim iv As DataRow
        With db
            ' The invoice number comes first because every detail, mutation and serial row below
            ' carries it.
            noF = .Notis("tbPembelian", "faktur", "BL", 10)
            sql = ""
            .Add()
            .Items("faktur", noF, False)
            .Items("tanggal", Format(Today(), "yyyy-MM-dd"), False)
            .Items("waktu", Format(TimeOfDay(), "HH:mm:ss"), False)
            .Items("total", total, False)
            .Items("bayar", bayar, False)
            .Items("pembayaran", "Tunai", False)
            .Items("nama_supplier", cSupplier.Text, False)
            ' The first supplier entry gets "-" for address and phone; other entries read them
            ' from the combo's bound table at the same index.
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
            sql &= .Update("tbPembelian")
            For Each row As DataRow In dtList.Rows
                ' iv is the product row from the last tampil, giving kategori, kode_produk and the
                ' stock held before this purchase.
                iv = DGV.DataSource.Select("id_produk='" & row("id_produk") & "'")(0)
                .Add()
                .Items("faktur", noF, False)
                .Items("id_produk", row("id_produk"), False)
                .Items("nama_produk", row("nama_produk").ToString, False)
                .Items("kategori", iv.Item("kategori"), False)
                .Items("kode_produk", iv.Item("kode_produk"), False)
                .Items("harga_pokok", row("beli"), False)
                .Items("harga_jual", row("harga"), False)
                .Items("qty", row("qty"), False)
                .Items("total", row("subtotal"), False)
                sql &= .Update("tbdetailBeli")
                .Edit("id_produk='" & row("id_produk") & "'")
                ' Stock is given as the expression text stok+3 for qty 3, with the flag set to
                ' True unlike the plain values, so it builds on the stored figure.
                .Items("stok", "stok+" & row("qty"), True)
                .Items("harga_jual", row("harga"), False)
                If row("markup") = True Then
                    ' Weighted average cost: old cost 100000 on 4 in stock plus 2 bought at 130000
                    ' gives (400000 + 260000) / 6 = 110000.
                    kodeP = ((row("modal") * iv("stok")) + (row("beli") * row("qty"))) / (iv("stok") + row("qty"))
                    ' When stock plus qty is 0 the division is 0/0; this check falls back to the
                    ' purchase price.
                    If kodeP = "NaN" Then kodeP = row("beli")
                    .Items("harga_pokok", kodeP, False)
                Else
                    .Items("harga_pokok", row("beli"), False)
                End If

                sql &= .Update("tbproduk")
                sql &= SetMutasi(noF, row("id_produk"), "pembelian", row("qty"))
                ' A line without serials gets one "-" row per unit, so every unit still gets
                ' serial rows below; FILTERSN keeps these rows out of dgvSN.
                If (dtSNList.Select("id_produk='" & row("id_produk") & "'")).Length = 0 Then
                    For j As Integer = 1 To row("qty")
                        dtSNList.Rows.Add("-", row("id_produk"))
                    Next
                End If
            Next
            For Each row As DataRow In dtSNList.Rows
                .Add()
                .Items("faktur", noF, False)
                .Items("sn", row("sn"), False)
                .Items("id_produk", row("id_produk"), False)
                sql &= .Update("tbsnbeli")
                .Add()
                .Items("sn", row("sn"), False)
                .Items("id_produk", row("id_produk"), False)
                sql &= .Update("tbsnproduk")
            Next

            .Execute(sql, True, True, True)
            If cCetak.Checked Then
                ' A print failure only shows a message; Execute has already run, so the purchase
                ' stays saved.
                Try
                    CetakFakturBeli(noF, False, "")
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan", vbExclamation + vbOKOnly, "Kesalahan")
                End Try
            End If

            Call KOSONGKAN()
            ' Reload so DGV shows the new stok and harga_pokok before the next search.
            Call tampil()
            MsgBox("Berhasil disimpan", vbInformation, "Pembelian")
        End With
    End Sub
    Private Sub bEdit_Click(sender As Object, e As EventArgs) Handles bEdit.Click
        cmEdit.PerformClick()
    End Sub

    Private Sub bBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        If MsgBox("Reset daftar penjualan", vbQuestion + vbYesNo, "Penjualan") = vbNo Then Exit Sub
        Call KOSONGKAN()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShowForm(frmTambahSupplier, Me, True)
    End Sub

    Private Sub bTambahProduk_Click(sender As Object, e As EventArgs) Handles bTambahProduk.Click
        ShowForm(frmTambahProduk, Me, True)
    End Sub

    Private Sub bTambahProduk_KeyDown(sender As Object, e As KeyEventArgs) Handles bTambahProduk.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True
    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        cmHapus.PerformClick()
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        Call tampil()
    End Sub


    Private Sub bCetak_Click(sender As Object, e As EventArgs) Handles bCetak.Click
        cCetak.Checked = True
        Call proses()
    End Sub

    Private Sub bSimpan_Click_1(sender As Object, e As EventArgs) Handles bSimpan.Click
        cCetak.Checked = False
        Call proses()
    End Sub

    ''' <summary>
    ''' Builds the help text for the current state: hints for searching, choosing and list keys
    ''' while the form is enabled, or the quantity or payment hint while one of the sub-forms is
    ''' visible.
    ''' </summary>
    Sub Bantuan()
        Dim msg() As String = {"Ketikan nama produk atau kode produk ataupun Scan barcode produk! ",
                               "Tekan [ENTER] untuk memilih! ",
                               "Tekan [F2] untuk edit,",
                               "[F10]/[F9]/[ENTER] untuk simpan,",
                               "[DEL] untuk hapus,",
                               "[F1] untuk reset! ",
                               "Masukkkan qty/jumlah kemudian tekan [ENTER] atau tekan [ESC] untuk batal!",
                               "Masukkan jumlah bayar kemudian tekan [ENTER] untuk melanjutkan!"}
        lInfo.Text = ""
        If Me.Enabled Then
            ' The search hint appears only when both grids are empty; the list hints are added on
            ' top of the choose hint when both grids have rows.
            If DGV.RowCount = 0 And listDGV.RowCount = 0 Then lInfo.Text &= msg(0)
            If DGV.RowCount > 0 Then lInfo.Text &= msg(1)
            If listDGV.RowCount > 0 Then
                lInfo.Text &= msg(2)
                lInfo.Text &= msg(3)
                lInfo.Text &= msg(4)
                lInfo.Text &= msg(5)
            End If
        Else
            If frmEditPilihBeli.Visible Then lInfo.Text &= msg(6)
            If frmBayarBeli.Visible Then lInfo.Text &= msg(7)
        End If
    End Sub

    ''' <summary>
    ''' Reprints the highest faktur in tbpembelian; an empty table and a printer failure both end in
    ''' the same message.
    ''' </summary>
    Private Sub bCetakUlang_Click(sender As Object, e As EventArgs) Handles bCetakUlang.Click
        Try
            CetakFakturBeli(db.GetDatatable("select faktur from tbpembelian order by faktur desc limit 1")(0)(0), False, "")
        Catch ex As Exception
            MsgBox("Tidak ada transaksi sebelumnya atau printer tidak ditemukan", vbExclamation, "Gagal Cetak")
        End Try
    End Sub

    Private Sub cmPilih_EnabledChanged(sender As Object, e As EventArgs) Handles cmPilih.EnabledChanged
        Bantuan()
    End Sub

    Private Sub listDGV_SelectionChanged(sender As Object, e As EventArgs) Handles listDGV.SelectionChanged
        FILTERSN()
    End Sub

    ''' <summary>
    ''' Limits dgvSN to the current line's product and hides the "-" placeholders; Cells(0) is
    ''' id_produk, the first column added to dtList.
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
    ''' Whichever list grid gains focus gets an OrangeRed selection; the other one takes DGV's
    ''' selection colour, so it is clear which grid the keys will act on.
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
            ' Left arrow returns focus to the purchase list unless a search is open.
            If DGV.Visible = False Then listDGV.Focus()
        End If
    End Sub

    ''' <summary>
    ''' dgvSN is shown only while it holds rows, and CmTambah and CmKurang treat that visibility as
    ''' the sign that a line has serials.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        Try
            dgvSN.Visible = dgvSN.Rows.Count > 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listDGV_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles listDGV.RowStateChanged
        ' An empty purchase list also hides the serial grid.
        If listDGV.Rows.Count = 0 Then dgvSN.Visible = False
    End Sub
End Class
