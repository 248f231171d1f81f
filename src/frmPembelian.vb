''' <summary>
''' Lists one day's supplier purchases in dgv, either one row per invoice or one row per purchased
''' item, with a side grid of serial numbers. tampil reloads both tables for the date in tgl and
''' binds dgv to one of them according to cFilter. FilterData narrows dgv by search text and
''' operator, and FILTERSN narrows the serial grid to the selected row and then calls hitung to
''' total the visible rows. The pending flag keeps FILTERSN idle while tampil rebinds. Deleting
''' builds one SQL batch that books every item back out through the outgoing, stock, mutation and
''' serial tables, removes the purchase, and reloads.
''' </summary>
Public Class frmPembelian

    ''' <summary>
    ''' dtRingkas holds one row per invoice from tbPembelian and dtdetail one row per item joined
    ''' with tbdetailBeli; tampil reloads both for the chosen date, and hitung reads whichever one
    ''' is bound.
    ''' </summary>
    Dim dtRingkas, dtdetail As DataTable
    ''' <summary>
    ''' True only while tampil rebinds, so FILTERSN, which dgv's SelectionChanged triggers during
    ''' the rebind, returns early until both tables and the operator list are loaded.
    ''' </summary>
    Dim pending As Boolean

    Private Sub frmPembelian_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Reloads whenever the form is enabled again, so changes made while it was disabled show
        ' up.
        If Me.Enabled Then tampil()
    End Sub

    Private Sub FrmPembelian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Item order matters: index 0 is the invoice view and index 1 the item view, and setting
        ' SelectedIndex raises CFilter_SelectedIndexChanged, which runs the first tampil.
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.SelectedIndex = 0
    End Sub

    Sub tampil()
        pending = True

        ' Serial numbers for every purchase on the date are fetched once; FILTERSN narrows this
        ' table per selected row and HapusTransaksi selects from it. DateValue drops the time part
        ' before formatting.
        dgvSN.DataSource = db.GetDatatable("select tbsnbeli.faktur,sn,id_produk from tbsnbeli,tbpembelian where tbsnbeli.faktur=tbpembelian.faktur and tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.DataSource = Nothing

        dtRingkas = db.GetDatatable("select * from tbPembelian where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dtdetail = db.GetDatatable("select tbPembelian.faktur,id_produk,kode_produk,nama_produk,harga_jual,potongan,qty,tbdetailBeli.total,nama_supplier,operator from tbPembelian,tbdetailBeli where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbPembelian.faktur=tbdetailBeli.faktur")

        If cFilter.SelectedIndex = 0 Then

            dgv.DataSource = dtRingkas
            dgv.Columns("keterangan").Visible = False
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            ' Deleting is only possible in invoice view and only when Leveling.LevelIndex is 0,
            ' because HapusTransaksi reads supplier address, phone, date and time cells that
            ' dtdetail does not have.
            bHapus.Enabled = Leveling.LevelIndex = 0

        Else

            dgv.DataSource = dtdetail
            dgv.Columns("id_produk").Visible = False
            bHapus.Enabled = False

        End If

        ' The operator list is rebuilt before pending is released; setting its SelectedIndex fires
        ' cOperator_SelectedIndexChanged and so FilterData, which resets the operator choice to
        ' SEMUA.
        refreshoperator()
        pending = False

        FILTERSN()
    End Sub

    Sub refreshoperator()
        Try
            ' SEMUA is placed first by the union so that index 0 means no operator filter, and
            ' MySQL names the single column after the first select, which is why DisplayMember is
            ' "SEMUA".
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Invoice view matches faktur and item view matches nama_produk, each as a substring; a named
    ''' operator adds an exact match. For example, text "12" with operator kasir1 gives "faktur like
    ''' '%12%' and operator='kasir1'".
    ''' </summary>
    Sub FilterData()

        Try
            Dim Filter As String
            Dim cari As String = tCari.Text.Replace("'", "''")
            If cFilter.SelectedIndex = 0 Then
                If cOperator.Text = "SEMUA" Then
                    Filter = "faktur like '%" & cari & "%'"
                Else
                    Filter = "faktur like '%" & cari & "%' and operator='" & cOperator.Text & "'"
                End If

            Else
                If cOperator.Text = "SEMUA" Then
                    Filter = "nama_produk like '%" & cari & "%'"
                Else
                    Filter = "nama_produk like '%" & cari & "%' and operator='" & cOperator.Text & "'"
                End If
            End If
            dgv.Filter(Filter)
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TCari_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub Tgl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tgl.ValueChanged
        ' tampil rebinds dgv, so the current search text is applied again afterwards.
        tampil()
        FilterData()
    End Sub

    Private Sub CFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub

    Private Sub BTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTambah.Click
        ' No reload happens here; the list refreshes once this form is enabled or shown again.
        ShowFormX(frmTambahBeli, frmMain)
    End Sub

    Private Sub frmPembelian_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tampil()
            SelectMenu(frmTransaksi.mnBeli)
        End If
    End Sub

    ''' <summary>
    ''' Adds the total column over the rows visible in the bound table's DefaultView, so the sum
    ''' follows the current filter. For example, two visible invoices of 150000 and 50000 out of
    ''' five give 200000 and "2/5".
    ''' </summary>
    Sub hitung()
        Dim x As DataTable
        Dim i As Decimal = 0
        If cFilter.SelectedIndex = 0 Then x = dtRingkas Else x = dtdetail
        For Each v As DataRowView In x.DefaultView
            i += v("total")
        Next
        lTotal.Text = "Total Pembelian : " & FormatNumber(i, 0)
        lInfo.Text = "Total Transaksi : " & x.DefaultView.Count & "/" & x.Rows.Count
    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        HapusTransaksi()
    End Sub

    Sub HapusTransaksi()
        If dgv.CurrentRow Is Nothing Then Exit Sub
        With dgv.CurrentRow
            ' The row above the one being deleted is reselected after the reload; for the first
            ' row this is -1.
            Dim index As Integer = .Index - 1

            If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Hapus Pembelian") = MsgBoxResult.No Then Exit Sub
            ' Mono's message box disables and re-enables the main form, whose EnabledChanged
            ' reloads this list; the row asked about is made current again for the reads below.
            dgv.SetBarisX(.Cells("faktur").Value)

            Dim q, f As String
            q = ""

            ' Each detail line becomes its own outgoing transaction at cost price, removing the
            ' stock the purchase added. Every statement is appended to q and runs in one batch at
            ' the end.
            For Each r As DataRow In db.GetDatatable("select * from tbdetailbeli where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows


                '--MASUKKAN kembali ke tbkeluar
                With db
                    ' f numbers this line's tbkeluar entry and is reused for its detail, mutation
                    ' and serial rows.
                    f = .Notis("tbkeluar", "faktur", "KL", 10)
                    .Add()
                    .Items("faktur", f, False)
                    .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                    .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                    ' total and bayar both equal harga_pokok times qty; for example, 3 units at
                    ' 1000000 give 3000000 paid in cash.
                    .Items("total", r("harga_pokok") * r("qty"), False)
                    .Items("bayar", r("harga_pokok") * r("qty"), False)
                    .Items("pembayaran", "Tunai", False)
                    .Items("nama_customer", dgv.CurrentRow.Cells("nama_supplier").Value, False)
                    .Items("alamat_customer", dgv.CurrentRow.Cells("alamat_supplier").Value, False)
                    .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                    .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                    .Items("akses", "Hapus Transaksi Pembelian", False)
                    .Items("operator", Log.Username, False)
                    q += .Update("tbkeluar")
                End With

                '-DetailKeluar :
                With db
                    .Add()
                    .Items("faktur", f, False)
                    .Items("id_produk", r("id_produk"), False)
                    .Items("nama_produk", r("nama_produk"), False)
                    .Items("kategori", r("kategori"), False)
                    .Items("kode_produk", r("kode_produk"), False)
                    .Items("harga_pokok", r("harga_pokok"), False)
                    .Items("harga_jual", r("harga_pokok"), False)
                    .Items("qty", r("qty"), False)
                    .Items("potongan", 0, False)
                    .Items("laba", 0, False)
                    .Items("total", r("harga_pokok") * r("qty"), False)
                    q += .Update("tbdetailkeluar")
                End With


                With db
                    '-Update Stok

                    .Edit("id_produk='" & SqlText(r("id_produk")) & "'")
                    ' Unlike the other items, this value is a column expression such as "stok-3"
                    ' for three units, passed with the last argument True.
                    .Items("stok", "stok-" & r("qty"), True)
                    q += db.Update("tbproduk")

                End With
                q += SetMutasi(f, r("id_produk"), "keluar", r("qty"))

                '.- sn
                For Each rSN As DataRow In dgvSN.DataSource.Select(String.Format("id_produk='{0}' and faktur='{1}'", r("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                    ' Every serial of this product on this invoice is removed from tbsnproduk and
                    ' recorded in tbsnkeluar under f. The rows come from the day table tampil
                    ' loaded into dgvSN.
                    q += "delete from tbsnproduk where sn='" & SqlText(rSN("sn")) & "' and id_produk='" & SqlText(rSN("id_produk")) & "' limit 1;"

                    db.Add()
                    db.Items("sn", rSN("sn"), False)

                    db.Items("id_produk", rSN("id_produk"), False)
                    db.Items("faktur", f, False)
                    q += db.Update("tbsnkeluar")
                Next
            Next

            q = q & "delete from tbpembelian where faktur='" & SqlText(.Cells("faktur").Value) & "';"
            q = q & "delete from tbsnbeli where faktur='" & SqlText(.Cells("faktur").Value) & "';"

            db.Execute(q, True, True, True)

            tampil()
            ' tampil rebuilt dgv, so the selection is restored by index and not by invoice number.
            dgv.setBaris(index)

        End With
    End Sub

    Private Shared Function SqlText(ByVal value As Object) As String
        ' Escapes quotes and backslashes for a MySQL string literal; a null value becomes an empty
        ' string through Convert.ToString.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    Private Sub cOperator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    Private Sub bPrint_Click(sender As Object, e As EventArgs) Handles bPrint.Click
        Try
            If MsgBox("Cetak Faktur " & dgv.CurrentRow.Cells("faktur").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cetak Ulang Transaksi") = MsgBoxResult.No Then Exit Sub
            CetakFakturBeli(dgv.CurrentRow.Cells("faktur").Value, False, "")
        Catch ex As Exception
            MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
        End Try
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub

    Sub FILTERSN()

        If pending Then Exit Sub

        If cFilter.SelectedIndex = 2 Then
            Exit Sub
        End If

        If dgv.RowCount = 0 Then
            ' With no rows in dgv, the serial grid gets a filter on a fixed invoice value so that
            ' it no longer shows the previous invoice's serials.
            dgvSN.Filter("faktur='xxx'")
            hitung()
        Else
            Try
                If dgv.CurrentRow.Index < 0 Then Exit Sub
                If cFilter.SelectedIndex = 0 Then
                    ' Rows whose sn is '-' are left out.
                    dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
                Else
                    ' Item view filters by product and by invoice, because the same product can
                    ' appear on several invoices on the same day.
                    dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
                End If
            Catch ex As Exception

            End Try
            ' hitung runs in both branches, so with an empty grid the totals are reset as well.
            hitung()
        End If
    End Sub

    Private Sub dgvSN_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        ' The serial column is 250 pixels wide while the serial grid has rows and 0 otherwise, so
        ' dgv fills the whole width when there are no serials to show.
        If cFilter.SelectedIndex < 2 Then
            If dgvSN.Rows.Count = 0 Then
                tabel.ColumnStyles(1).Width = 0
            Else
                tabel.ColumnStyles(1).Width = 250
            End If
        Else
            tabel.ColumnStyles(1).Width = 0
        End If
    End Sub
End Class
