Imports MySql.Data.MySqlClient
Public Class frmProduk
    ''' <summary>
    ''' Stays True while Tampil rebinds the grids, so FilterData and dgv_SelectionChanged return at
    ''' once instead of running against half-loaded data.
    ''' </summary>
    Dim pending As Boolean
    ''' <summary>
    ''' Reloads every serial row into dgvSN and the active products into dgv, rebinds the filter
    ''' combos and applies the config, then filters once. It runs each time the form becomes
    ''' visible, on Refresh, after a delete and after an import.
    ''' </summary>
    Sub Tampil()
        pending = True

        With dgvSN
            .DataSource = db.GetDatatable("select * from tbsnproduk")
            .Columns(1).Visible = False
            ' Filtering on id '-1' keeps the serial grid empty until a product row is selected;
            ' serial values of '-' are always excluded.
            .Filter("id_produk ='-1' and sn<>'-'")
        End With

        With dgv
            .DataSource = db.GetDatatable("select * from tbproduk where status='aktif'")
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Visible = False
            .Columns("qty_grosir_1").Visible = False
            .Columns("qty_grosir_2").Visible = False
            ' The cost price column is shown only to users whose access rights grant it.
            .Columns("harga_pokok").Visible = Leveling.Status("masterproduk_tampil_harga_pokok")
            .Columns("csn").Visible = False
            .Focus()
        End With
        ' The combos are rebound while pending is still True because rebinding cKategori raises
        ' SelectedIndexChanged, which calls FilterData; clearing pending afterwards lets the final
        ' FilterData call be the only one that runs.
        RefreshKategori()
        Refreshvendor()
        RefreshConfig()
        pending = False
        FilterData()
    End Sub
    ''' <summary>
    ''' The search box is resized to fill the gap left by the vendor controls. At the designer
    ''' positions (tCari.Left 97, lVendor.Left 400, cVendor 468 wide 176), it becomes 400-97-5 = 298
    ''' wide with vendors shown, or 468+176-97 = 547 without them.
    ''' </summary>
    Sub RefreshConfig()
        With Konfig
            dgv.Columns("vendor").Visible = .ShowVendor
            cVendor.Visible = .ShowVendor
            lVendor.Visible = .ShowVendor
            If .ShowVendor = True Then
                tCari.Width = lVendor.Left - tCari.Left - 5
            Else
                tCari.Width = cVendor.Left + cVendor.Width - tCari.Left
            End If

        End With
    End Sub
    Sub RefreshKategori()
        With cKategori
            ' The result column takes its name from the first select's literal, so it is called
            ' SEMUA, and DisplayMember has to match that name. UNION also drops duplicate entries.
            .DataSource = db.GetDatatable("select 'SEMUA' union select kategori from tbkategori")
            .DisplayMember = "SEMUA"
        End With
    End Sub
    Sub Refreshvendor()
        With cVendor
            .DataSource = db.GetDatatable("select 'SEMUA' union select vendor from tbvendor")
            .DisplayMember = "SEMUA"
        End With
    End Sub
    Private Sub frmProduk_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Tampil()
            SelectMenu(frmMaster.mnProduk)

            RefreshAkses()
        End If
    End Sub
    Sub RefreshAkses()
        ' tombol and teks are parallel arrays: the control at index i is enabled by the right
        ' "masterproduk_" & teks(i). Edit and hapus each appear twice so the button and its menu
        ' item share one right. Any new control needs an entry at the same position in both
        ' arrays.
        Dim tombol() = {bTambah, bEdit,
            mEdit,
            bHapus,
            mHapus,
            bKonfigurasi,
            bPrint,
            bImpor,
            bEkspor,
            bMonitor
            }
        Dim teks() = {
           "tambah",
           "edit",
           "edit",
           "hapus",
           "hapus",
           "konfigurasi",
           "cetak",
           "impor",
           "ekspor",
           "monitor"}
        For i = 0 To tombol.Length - 1
            tombol(i).enabled = Leveling.Status("masterproduk_" & teks(i))
        Next
    End Sub
    Private Sub BTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        ShowForm(frmTambahProduk, Me, True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles bEdit.Click
        ' The selected row is handed to frmEditProduk before the form is shown. With no current
        ' row the exception is caught and nothing opens.
        Try
            frmEditProduk.EDIT(dgv.CurrentRow)
            ShowForm(frmEditProduk, Me, True)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub BRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    Sub hitung()
        ' Shows the visible (filtered) row count over all rows in the bound table, for example
        ' 12/340.
        lInfo.Text = "Total Produk = " & dgv.Rows.Count & "/" & dgv.DataSource.rows.count
    End Sub

    ''' <summary>
    ''' Deletion writes the product's whole stock out as a cash sale, then marks the product NON
    ''' AKTIF and removes its serials. All statements are collected in queries and run in a single
    ''' Execute call.
    ''' </summary>
    Private Sub BHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        Try
            With dgv
                Dim lastrow As DataGridViewRow = .CurrentRow
                ' After the reload, the selection is placed one row above the deleted one.
                Dim lastloc As Integer = lastrow.Index - 1
                If MsgBox("Hapus " & lastrow.Cells("nama_Produk").Value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Hapus Produk") = MsgBoxResult.No Then Exit Sub

                If Konfig.PasswordEditProduk = True Then
                    ' Keeps pumping messages until GeneratePassword returns True; PasswordBenar
                    ' then decides whether to continue.
                    While GeneratePassword(Me) <> True
                        Application.DoEvents()
                    End While
                    If Not PasswordBenar Then Exit Sub
                End If

                ' Worked example: stok 2, harga_jual 1,500,000 and harga_pokok 1,200,000 give
                ' total and bayar of 3,000,000 and laba of (1,500,000-1,200,000)*2 = 600,000.
                Dim qty As Double = lastrow.Cells("stok").Value
                Dim queries As String = ""
                With db

                    Dim faktur = .Notis("tbKeluar", "faktur", "KL", 10)
                    'masukkan ke tbkeluar
                    .Add()
                    .Items("faktur", faktur, False)
                    .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                    .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                    .Items("total", dgv.CurrentRow.Cells("harga_jual").Value * qty, False)
                    .Items("bayar", dgv.CurrentRow.Cells("harga_jual").Value * qty, False)
                    .Items("pembayaran", "Tunai", False)
                    .Items("nama_customer", "UMUM", False)
                    .Items("alamat_customer", "-", False)
                    .Items("telp", "-", False)
                    .Items("keterangan", "-", False)
                    .Items("akses", "Hapus Produk", False)
                    .Items("operator", Log.Username, False)
                    ' Update returns SQL text that is appended to queries; nothing reaches the
                    ' database until Execute runs.
                    queries &= .Update("tbKeluar")
                    '=========Masukkan Ke Tabel Detail Keluar========'
                    .Add()
                    .Items("faktur", faktur, False)
                    .Items("id_produk", dgv.CurrentRow.Cells("id_produk").Value, False)
                    .Items("nama_produk", dgv.CurrentRow.Cells("nama_produk").Value, False)
                    .Items("kategori", dgv.CurrentRow.Cells("kategori").Value, False)
                    .Items("kode_produk", dgv.CurrentRow.Cells("kode_produk").Value, False)
                    .Items("harga_pokok", dgv.CurrentRow.Cells("harga_pokok").Value, False)
                    .Items("harga_jual", dgv.CurrentRow.Cells("harga_jual").Value, False)
                    .Items("qty", qty, False)
                    .Items("total", dgv.CurrentRow.Cells("harga_jual").Value * qty, False)
                    .Items("potongan", 0, False)
                    .Items("laba", (dgv.CurrentRow.Cells("harga_jual").Value - dgv.CurrentRow.Cells("harga_pokok").Value) * qty, False)
                    queries &= .Update("tbdetailKeluar")
                    queries &= SetMutasi(faktur, dgv.CurrentRow.Cells("id_produk").Value, "keluar", qty)

                    ' Serials are taken from the table bound to dgvSN, which holds every
                    ' tbsnproduk row loaded by Tampil, and are copied into tbsnkeluar under the
                    ' same faktur.
                    For Each x As DataRow In dgvSN.DataSource.select("id_produk='" & dgv.CurrentRow.Cells("id_produk").Value & "'")
                        .Add()
                        .Items("sn", x("sn"), False)
                        .Items("id_produk", dgv.CurrentRow.Cells("id_produk").Value, False)
                        .Items("faktur", faktur, False)
                        queries += .Update("tbsnkeluar")
                    Next

                    ' The product row is kept with its status changed, so the status='aktif' query
                    ' in Tampil no longer returns it.
                    queries = queries & "update tbproduk set status='NON AKTIF' where id_Produk='" & MySqlHelper.EscapeString(Convert.ToString(dgv.CurrentRow.Cells(0).Value)) & "';"
                    queries = queries & "delete from tbsnproduk where id_Produk='" & MySqlHelper.EscapeString(Convert.ToString(dgv.CurrentRow.Cells(0).Value)) & "';"
                    .Execute(queries, True, True, True)
                End With

                Tampil()
                lastrow = Nothing
                .setBaris(lastloc)
            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub dgv_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged

    End Sub

    Private Sub MEdit_Click(sender As Object, e As EventArgs) Handles mEdit.Click

        ' PerformClick does nothing on a disabled button, so the menu item and double-click follow
        ' the same access rights as bEdit and bHapus.
        bEdit.PerformClick()

    End Sub

    Private Sub MHapus_Click(sender As Object, e As EventArgs) Handles mHapus.Click
        bHapus.PerformClick()
    End Sub

    Private Sub dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        bEdit.PerformClick()
    End Sub


    Private Sub dgv_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles dgv.CellContextMenuStripNeeded
        Try
            ' Right-clicking first selects the row under the cursor, so the menu actions apply to
            ' that row.
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menuProduk
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CKategori_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cKategori.SelectedIndexChanged, cVendor.SelectedIndexChanged
        FilterData()
    End Sub
    ''' <summary>
    ''' Builds the expression from the search text plus category and vendor matches, leaving out any
    ''' that are SEMUA. Example: search "vivo", kategori "HP" and vendor SEMUA give "nama_produk
    ''' like '%vivo%' and kategori='HP' ". The counter is then updated.
    ''' </summary>
    Sub FilterData()
        If pending Then Exit Sub
        Try
            Dim fltr As String

            fltr = "nama_produk like '%" & tCari.Text.Replace("'", "''") & "%' "
            If cKategori.Text <> "SEMUA" Then fltr &= "and kategori='" & cKategori.Text.Replace("'", "''") & "' "
            If cVendor.Text <> "SEMUA" Then
                fltr &= "and vendor='" & cVendor.Text.Replace("'", "''") & "'"
            End If
            dgv.Filter(fltr)
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bPrint_Click(sender As Object, e As EventArgs) Handles bPrint.Click
        ShowFormX(frmCetakBarang, frmMain)

    End Sub

    Private Sub bEkspor_Click_1(sender As Object, e As EventArgs) Handles bEkspor.Click
        ' Only active products are exported.
        db.ExportCSV("select * from tbproduk  where status='aktif'")
    End Sub

    Private Sub bImpor_Click(sender As Object, e As EventArgs) Handles bImpor.Click
        If MsgBox("Anda Yakin", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Impor Data") = MsgBoxResult.No Then Exit Sub

        ' After the import, tbkategori is emptied and refilled with the distinct categories of
        ' active products.
        db.ImportCSV("tbproduk")
        Dim s = "delete from tbkategori;"
        s &= "insert into tbkategori " &
               "SELECT DISTINCT(kategori),kategori FROM tbproduk  where status='aktif' " &
               "ON DUPLICATE KEY UPDATE tbkategori.kategori=tbkategori.kategori"
        db.Execute(s, True, True, True)
        Tampil()
    End Sub

    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        ' The serial column opens to 250 pixels only when serial rows are visible and collapses to
        ' 0 otherwise, matching its designer width.
        If dgvSN.Rows.Count = 0 Then
            tabel.ColumnStyles(1).Width = 0
        Else
            tabel.ColumnStyles(1).Width = 250
        End If
    End Sub

    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        Try
            If pending Then Exit Sub
            ' Shows only the serials of the selected product. If this throws, for example when
            ' there is no current row, the grid falls back to the empty '-1' filter.
            dgvSN.Filter("id_produk ='" & dgv.CurrentRow.Cells(0).Value & "' and sn<>'-'")
        Catch ex As Exception
            dgvSN.Filter("id_produk ='-1' and sn<>'-'")

        End Try
    End Sub

    Private Sub frmProduk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The top-panel buttons show short labels, so they get tooltips.
        With ToolTips
            .SetToolTip(bKonfigurasi, "Konfigurasi Produk")
            .SetToolTip(bImpor, "Impor CSV")
            .SetToolTip(bEkspor, "Ekspor CSV")
            .SetToolTip(bMonitor, "Monitor")
        End With
    End Sub

    Private Sub bAtur_Click(sender As Object, e As EventArgs) Handles bKonfigurasi.Click
        Try
            ShowForm(frmConfProduk, frmMain, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bMonitor_Click(sender As Object, e As EventArgs) Handles bMonitor.Click
        Try
            ShowForm(frmMonitor, frmMain, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mMutasi_Click(sender As Object, e As EventArgs) Handles mMutasi.Click
        Try
            ' The product id travels to frmMutasi through its Tag, and its mode is reset to the
            ' first entry before the form is shown.
            frmMutasi.Tag = dgv.CurrentRow.Cells("id_produk").Value
            frmMutasi.tNama.Text = dgv.CurrentRow.Cells("nama_produk").Value
            frmMutasi.cMode.SelectedIndex = 0
            ShowFormX(frmMutasi, frmMain)
        Catch ex As Exception


        End Try
    End Sub


    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub


End Class
