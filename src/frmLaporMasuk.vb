''' <summary>
''' Reports incoming stock between the Tgl1 and Tgl2 dates, in one of two modes chosen by cFilter:
''' index 0 shows invoice headers from tbMasuk and index 1 shows item lines joined with
''' tbdetailMasuk. tampil reloads both tables, rebuilds the operator list and then calls hitung.
''' Search text and operator changes do not query again; FilterData only narrows the loaded grid.
''' ReturBarang and HapusTransaksi each build several SQL statements into one string and run them in
''' a single Execute, then reload the grid.
''' </summary>
Public Class frmLaporMasuk
    ''' <summary>
    ''' Both tables are filled on every tampil call, whatever the mode, so switching modes always
    ''' shows data for the same date range.
    ''' </summary>
    Dim dtRingkas, dtdetail As DataTable
    Public Sub tampil()
        dgv.DataSource = Nothing
        dtRingkas = db.GetDatatable("select * from tbMasuk where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & "")
        dtdetail = db.GetDatatable("select tbMasuk.faktur,waktu,id_produk,kode_produk, nama_produk,harga_pokok,harga_jual,potongan, qty,tbdetailMasuk.total, nama_supplier,operator from tbMasuk,tbdetailMasuk where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbMasuk.faktur=tbdetailMasuk.faktur")
        ' Mode 0 hides the bayar and pembayaran columns of the header table, and mode 1 hides
        ' id_produk. These column names must exist in the query results, or the lookup fails.
        If cFilter.SelectedIndex = 0 Then
            dgv.DataSource = dtRingkas
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            bHapus.Enabled = True
        Else
            dgv.DataSource = dtdetail
            dgv.Columns("id_produk").Visible = False
            bHapus.Enabled = False
        End If

        ' The operator list is rebuilt and reset to its first entry on every reload, so an earlier
        ' operator choice is lost.
        refreshoperator()
        hitung()
    End Sub

    Private Sub bHapus_Click(sender As System.Object, e As System.EventArgs) Handles bHapus.Click

    End Sub

    ''' <summary>
    ''' Reads the current row by item-line column names, so it needs the grid in mode 1, where
    ''' id_produk, harga_jual and potongan exist.
    ''' </summary>
    Public Sub ReturBarang()
        With dgv.CurrentRow
            Dim id_produk As String = .Cells("id_produk").Value
            Dim faktur As String = .Cells("faktur").Value
            Dim kode_produk As String = .Cells("kode_produk").Value
            Dim nama_produk As String = .Cells("nama_produk").Value
            Dim harga_jual As String = .Cells("harga_jual").Value
            Dim potongan As String = .Cells("potongan").Value
            Dim nama_supplier As String = .Cells("nama_supplier").Value
            Dim qty As String = .Cells("qty").Value
            Dim harga_pokok, kategori, alamat_supplier, telp, keterangan, jumlah, totalnet, laba As String

            ' Takes the first matching line for this invoice and product in the date range. If
            ' nothing matches, Rows(0) throws.
            Dim dt As DataRow = db.GetDatatable("select harga_pokok,kategori,alamat_supplier,telp,tanggal,waktu from tbMasuk,tbdetailMasuk where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbMasuk.faktur=tbdetailMasuk.faktur and tbdetailMasuk.faktur='" & SqlText(faktur) & "' and id_produk='" & SqlText(id_produk) & "'").Rows(0)
            harga_pokok = dt("harga_pokok")
            kategori = dt("kategori")
            alamat_supplier = dt("alamat_supplier")
            telp = dt("telp")
            keterangan = "Retur Transaksi " & faktur & " Produk " & nama_produk & " Tanggal " & dt("tanggal") & " Pukul " & dt("waktu")
            ' The position is taken before tampil rebinds the grid, which discards the current
            ' row.
            Dim row As Integer = .Index - 1
1:          jumlah = InputBox("Masukkan Qty/Jumlah yang diretur!", "Retur Masuk " & nama_produk, qty)
            ' Cancelling the box gives an empty string and ends the return without writing
            ' anything.
            If jumlah = "" Then Exit Sub
            ' Bad input loops back to the prompt. A quantity above the line's quantity also loops
            ' back, so the return is at most what came in.
            If Not IsNumeric(jumlah) Then MsgBox("Harap isi qty dengan benar", MsgBoxStyle.Exclamation, "Kesalahan") : GoTo 1
            If CDbl(jumlah) > CDbl(qty) Then MsgBox("Qty tidak boleh lebih dari qty Masuk!", MsgBoxStyle.Exclamation, "Kesalahan") : GoTo 1
            qty = jumlah
            ' For example, harga_jual 10000, potongan 500 and qty 2 give totalnet 19000, and with
            ' harga_pokok 8000 laba is 19000 - 16000 = 3000.
            totalnet = CDbl(harga_jual - potongan) * qty
            laba = CDbl(totalnet) - (harga_pokok * qty)

            With db
                Dim InsNota As String = db.Notis("tbMasuk", "faktur", "JL", 10)
                .Add()
                .Items("faktur", InsNota, False)
                .Items("tanggal", Today.ToString("yyyy-MM-dd"), False)
                .Items("waktu", TimeOfDay.ToString("HH:mm:ss"), False)
                ' The total, bayar, qty and laba values are stored negated, so the return row
                ' offsets the original purchase in any sum over these tables.
                .Items("total", -totalnet, False)
                .Items("bayar", -totalnet, False)
                .Items("pembayaran", "Tunai", False)
                .Items("nama_supplier", nama_supplier, False)
                .Items("alamat_supplier", alamat_supplier, False)
                .Items("telp", telp, False)
                .Items("keterangan", keterangan, False)
                .Items("operator", Log.Username, False)

                Dim str As String = .Update("tbMasuk")

                .Add()
                .Items("faktur", InsNota, False)
                .Items("id_produk", id_produk, False)
                .Items("nama_produk", nama_produk, False)
                .Items("kategori", kategori, False)
                .Items("kode_produk", kode_produk, False)
                .Items("harga_pokok", harga_pokok, False)
                .Items("harga_jual", harga_jual, False)
                .Items("qty", -qty, False)
                .Items("potongan", potongan, False)
                .Items("total", -totalnet, False)
                .Items("laba", -laba, False)
                str &= .Update("tbdetailMasuk")

                ' Products whose id_produk contains "#" get the header and detail rows but no
                ' stock change.
                If Not id_produk.Contains("#") Then
                    .Edit("id_produk='" & SqlText(id_produk) & "'")
                    .Items("stok", "stok-" & qty, True)
                    str &= db.Update("tbproduk")
                End If
                ' The header insert, detail insert and stock update are run together as one
                ' concatenated statement string.
                .Execute(str, True, True, True)
                tampil()
                MsgBox("Kembali Rp " & FormatNumber(totalnet, 0), MsgBoxStyle.Information, "Retur Masuk Berhasil")
            End With
            tampil()
            hitung()
            dgv.setBaris(row)
        End With
    End Sub

    ''' <summary>
    ''' Reads supplier, phone and time columns from the current row, so it needs the grid in mode 0,
    ''' where those header columns exist.
    ''' </summary>
    Public Sub HapusTransaksi()
        With dgv.CurrentRow
            Dim row As Integer = .Index - 1
            If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Masuk") = MsgBoxResult.No Then Exit Sub
            Dim hapus As String = ""
            ' Each detail line of the invoice gets its own tbkeluar header with a fresh faktur,
            ' plus a matching tbdetailkeluar line, a stock update and a SetMutasi entry.
            For Each dr As DataRow In db.GetDatatable("select * from tbdetailMasuk where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows
                With db
                    Dim InsNota As String
                    InsNota = .Notis("tbkeluar", "faktur", "KL", 10)
                    .Add()
                    .Items("faktur", InsNota, False)
                    .Items("tanggal", Today.ToString("yyyy-MM-dd"), False)
                    .Items("waktu", TimeOfDay.ToString("HH:mm:ss"), False)
                    ' For example, harga_jual 12000 and qty 3 record a total and bayar of 36000.
                    .Items("total", dr("harga_jual") * dr("qty"), False)
                    .Items("bayar", dr("harga_jual") * dr("qty"), False)
                    .Items("pembayaran", "Tunai", False)
                    .Items("nama_customer", dgv.CurrentRow.Cells("nama_supplier").Value, False)
                    .Items("alamat_customer", dgv.CurrentRow.Cells("alamat_supplier").Value, False)
                    .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                    .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                    .Items("akses", "Hapus Transaksi Masuk", False)
                    .Items("operator", Log.Username, False)
                    hapus &= .Update("tbkeluar")

                    .Add()
                    .Items("faktur", InsNota, False)
                    .Items("id_produk", dr("id_produk"), False)
                    .Items("nama_produk", dr("nama_produk"), False)
                    .Items("kategori", dr("kategori"), False)
                    .Items("kode_produk", dr("kode_produk"), False)
                    .Items("harga_pokok", dr("harga_pokok"), False)
                    .Items("harga_jual", dr("harga_jual"), False)
                    .Items("qty", dr("qty"), False)
                    .Items("total", dr("harga_jual") * dr("qty"), False)
                    hapus &= .Update("tbdetailkeluar")

                    .Edit("id_produk='" & SqlText(dr("id_produk")) & "'")
                    .Items("stok", "stok-" & dr("qty"), True)
                    hapus &= db.Update("tbproduk")

                    hapus &= SetMutasi(InsNota, dr("id_produk"), "keluar", dr("qty"))

                End With
            Next
            ' The purchase header is deleted last, in the same Execute as all the per-line
            ' statements built in the loop.
            hapus &= "delete from tbMasuk where faktur='" & SqlText(.Cells("faktur").Value) & "';"
            db.Execute(hapus, True, True, True)
            tampil()
            hitung()
            dgv.setBaris(row)
        End With

    End Sub

    Private Sub cOperator_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub CFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub

    Public Sub refreshoperator()
        Try
            ' The union gives one column named after its first literal, which is why DisplayMember
            ' is "SEMUA". Any failure is swallowed and leaves the previous list in place.
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Public Sub FilterData()
        Try
            Dim filter As String
            ' Mode 0 matches only faktur. Mode 1 matches nama_produk or faktur.
            If cFilter.SelectedIndex = 0 Then
                If cOperator.Text = "SEMUA" Then
                    ' Single quotes are doubled so the search text stays inside the quoted
                    ' pattern; for example, O'Neil becomes '%O''Neil%'.
                    filter = "faktur like '%" & [tCari].Text.Replace("'", "''") & "%'"
                Else
                    filter = "faktur like '%" & [tCari].Text.Replace("'", "''") & "%' and operator='" & cOperator.Text.Replace("'", "''") & "'"
                End If
            Else
                If cOperator.Text = "SEMUA" Then
                    filter = "nama_produk like '%" & [tCari].Text.Replace("'", "''") & "%' or faktur like '%" & [tCari].Text.Replace("'", "''") & "%'"
                Else
                    ' The parentheses make the operator condition apply to both the name match and
                    ' the faktur match.
                    filter = "(nama_produk like '%" & [tCari].Text.Replace("'", "''") & "%' or faktur like '%" & [tCari].Text.Replace("'", "''") & "%') " & " and operator='" & cOperator.Text.Replace("'", "''") & "'"
                End If
            End If
            ' Any error while building or applying the filter is swallowed, and the grid keeps its
            ' previous filter.
            Me.dgv.Filter(filter)
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TCari_TextChanged(sender As System.Object, e As System.EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    ''' <summary>
    ''' The total is summed over DefaultView, so it follows the current filter and not the whole
    ''' loaded table.
    ''' </summary>
    Public Sub hitung()
        Dim dt As DataTable
        Dim total As Long = 0
        If cFilter.SelectedIndex = 0 Then
            dt = dtRingkas
        Else
            dt = dtdetail
        End If
        ' Each visible row's total is added into a Long, so a null total throws here.
        For Each r As DataRowView In dt.DefaultView
            total += r("total")
        Next
        lTotal.Text = "Total Masuk : " & FormatNumber(total, 0)
        ' Shows visible rows against loaded rows; for example, 3 matches out of 10 read "3/10".
        lInfo.Text = "Total Transaksi : " & dt.DefaultView.Count & "/" & dt.Rows.Count
    End Sub


    ''' <summary>
    ''' Hooks frmMain's key events, so this form's shortcut handling runs on keys pressed in the
    ''' main window.
    ''' </summary>
    Private WithEvents frm As Form = frmMain
    Private Sub frmLaporMasuk_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        ' Moving from no selection to index 0 raises SelectedIndexChanged, which runs the first
        ' tampil.
        cFilter.SelectedIndex = 0
    End Sub

    Private Sub frmLaporMasuk_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Each time the form is shown, the range resets to today only and the data is
            ' reloaded.
            Tgl1.Value = Today
            Tgl2.Value = Today
            tampil()
            SelectMenu(frmLaporan.mnMasuk)
        End If
    End Sub
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles frm.KeyDown
        ' The main window's key event fires even while this report is hidden, so hidden forms
        ' ignore it.
        If Not Me.Visible Then Exit Sub
        ' F8 flips the mode, and the resulting SelectedIndexChanged reloads the grid.
        If e.KeyCode = Keys.F8 Then
            If cFilter.SelectedIndex = 0 Then
                cFilter.SelectedIndex = 1
            Else
                cFilter.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub bRefresh_Click(sender As System.Object, e As System.EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    Private Sub bPrint_Click(sender As System.Object, e As System.EventArgs) Handles bPrint.Click
        ' The print form gets the same date range before it is shown, so the preview covers the
        ' rows listed here.
        frmCetakMasuk.Tgl1.Value = Tgl1.Value
        frmCetakMasuk.Tgl2.Value = Tgl2.Value

        ShowFormX(frmCetakMasuk, frmMain)

    End Sub

    Private Function SqlText(ByVal value As Object) As String
        ' Nothing and DBNull both become an empty string.
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        ' Backslashes are doubled first, then single quotes, so a\b'c becomes a\\b''c for a quoted
        ' MySQL literal.
        Return CStr(value).Replace("\", "\\").Replace("'", "''")
    End Function
End Class
