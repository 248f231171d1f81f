''' <summary>
''' Lists one day's incoming purchases from tbMasuk, either one row per invoice or, from
''' tbdetailMasuk, one row per product line, with the selected row's serial numbers in a side grid.
''' tampil reloads all three tables for the date in tgl. FilterData then applies the search text and
''' operator as a row filter, and hitung sums the visible totals. The pending flag stops FilterData
''' while tampil rebuilds the grids and the operator list, whose change events would otherwise
''' filter half-loaded data. HapusTransaksi reverses an invoice by building one SQL batch that books
''' outgoing transactions, lowers stock, moves serials and deletes the purchase.
''' </summary>
Public Class frmMasuk

    ''' <summary>
    ''' dtRingkas holds the per-invoice rows and dtdetail the per-line rows for the chosen date;
    ''' hitung reads whichever one cFilter selects, through its DefaultView so the current filter
    ''' counts.
    ''' </summary>
    Private dtRingkas As DataTable
    Private dtdetail As DataTable
    Private pending As Boolean

    ''' <summary>
    ''' Reloads whenever the form becomes enabled again, so changes made while it was disabled
    ''' appear.
    ''' </summary>
    Private Sub frmMasuk_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Enabled Then
            tampil()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the invoice view and index 1 the product-line view; setting SelectedIndex raises
    ''' CFilter_SelectedIndexChanged, which runs the first tampil.
    ''' </summary>
    Private Sub FrmMasuk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.SelectedIndex = 0
    End Sub
    Sub tampil()
        pending = True
        ' Joining on tbMasuk limits serials to that day's invoices; faktur and id_produk are
        ' hidden but stay in the table because FILTERSN and HapusTransaksi filter on them.
        dgvSN.DataSource = db.GetDatatable("select tbsnMasuk.faktur,sn,id_produk from tbsnMasuk,tbMasuk where tbsnMasuk.faktur=tbMasuk.faktur and tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.DataSource = Nothing
        dtRingkas = db.GetDatatable("select * from tbMasuk where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dtdetail = db.GetDatatable("select tbMasuk.faktur,id_produk,kode_produk,nama_produk,harga_jual,potongan,qty,tbdetailMasuk.total,nama_supplier,operator from tbMasuk,tbdetailMasuk where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbMasuk.faktur=tbdetailMasuk.faktur")
        ' Deletion is offered only in the invoice view and only when Leveling.LevelIndex is 0; the
        ' detail view always disables it.
        If cFilter.SelectedIndex = 0 Then
            dgv.DataSource = dtRingkas
            dgv.Columns("keterangan").Visible = False
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False

            bHapus.Enabled = Leveling.LevelIndex = 0
        Else
            dgv.DataSource = dtdetail
            dgv.Columns("id_produk").Visible = False
            bHapus.Enabled = False
        End If
        ' refreshoperator sets cOperator back to "SEMUA", so every reload drops an operator filter
        ' chosen earlier.
        refreshoperator()
        ' pending is cleared before FILTERSN and FilterData so the final serial filter, row filter
        ' and totals run on the new data.
        pending = False
        FILTERSN()

        FilterData()
    End Sub


    Sub refreshoperator()
        Try
            ' The first select supplies the literal 'SEMUA', and the result column takes its name
            ' from that literal, which is why DisplayMember uses the same word; errors leave the
            ' list as it was.
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Sub FilterData()
        If pending Then
            Exit Sub
        End If

        Try
            Dim str As String
            Dim cari As String = tCari.Text.Replace("'", "''")
            ' Example: invoice view, search "12", operator "kasir1" gives faktur like '%12%' and
            ' operator='kasir1'; the detail view matches nama_produk instead of faktur.
            If cFilter.SelectedIndex = 0 Then
                If cOperator.Text = "SEMUA" Then
                    str = "faktur like '%" & cari & "%'"
                Else
                    str = "faktur like '%" & cari & "%' and operator='" & cOperator.Text & "'"
                End If
            Else
                If cOperator.Text = "SEMUA" Then
                    str = "nama_produk like '%" & cari & "%'"
                Else
                    str = "nama_produk like '%" & cari & "%' and operator='" & cOperator.Text & "'"
                End If
            End If


            ' Errors from building or applying the filter are ignored, and hitung still runs
            ' afterwards so the labels always refresh.
            dgv.Filter(str)
        Catch ex As Exception

        End Try
        hitung()
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub Tgl_ValueChanged(sender As Object, e As EventArgs) Handles tgl.ValueChanged
        tampil()
        FilterData()
    End Sub
    Private Sub CFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub
    Private Sub BTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        ShowFormX(frmTambahMasuk, frmMain)
    End Sub

    Private Sub frmMasuk_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            tampil()
            SelectMenu(frmTransaksi.mnMasuk)
        End If
    End Sub

    Sub hitung()
        Dim dtxx As DataTable
        ' Example: two visible invoices of 150000 and 75000 give "Total Masuk : 225,000" (grouping
        ' follows the culture), and with 2 of 5 rows visible lInfo reads "Total Transaksi : 2/5".
        Dim total As Decimal = 0
        If cFilter.SelectedIndex = 0 Then
            dtxx = dtRingkas
        Else
            dtxx = dtdetail
        End If
        For Each dr As DataRowView In dtxx.DefaultView
            total += dr("total")
        Next
        lTotal.Text = "Total Masuk : " & FormatNumber(total, 0)

        lInfo.Text = "Total Transaksi : " & dtxx.DefaultView.Count & "/" & dtxx.Rows.Count
    End Sub
    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub


    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        HapusTransaksi()
    End Sub
    Sub HapusTransaksi()
        With dgv
            ' Remembered as the row above the one being deleted, for setBaris after the reload;
            ' for the first row it is -1.
            If .CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim oldindex As Integer = .CurrentRow.Index - 1
            With .CurrentRow
                If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Masuk") = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Mono's message box disables and re-enables the main form, whose EnabledChanged
                ' reloads this list; the row asked about is made current again for the reads below.
                dgv.SetBarisX(.Cells("faktur").Value)
                Dim oldfaktur As String
                Dim q As String = ""

                ' Each detail line gets its own oldfaktur from db.Notis, so an invoice with three
                ' lines books three tbkeluar headers, each with one tbdetailkeluar line.
                For Each dr As DataRow In db.GetDatatable("select * from tbdetailMasuk where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows
                    With db
                        oldfaktur = .Notis("tbkeluar", "faktur", "KL", 10)
                        .Add()
                        .Items("faktur", oldfaktur, False)
                        .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                        .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                        ' The header uses harga_jual but the detail line is priced at harga_pokok
                        ' with laba 0; harga_jual 2,000,000 and qty 3 give a header total and
                        ' bayar of 6,000,000.
                        .Items("total", dr("harga_jual") * dr("qty"), False)
                        .Items("bayar", dr("harga_jual") * dr("qty"), False)
                        .Items("pembayaran", "Tunai", False)
                        .Items("nama_customer", dgv.CurrentRow.Cells("nama_supplier").Value, False)
                        .Items("alamat_customer", dgv.CurrentRow.Cells("alamat_supplier").Value, False)
                        .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                        .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                        .Items("akses", "Hapus Transaksi Masuk", False)
                        .Items("operator", Log.Username, False)
                        ' Statements are only appended to q here; nothing reaches the database
                        ' until db.Execute.
                        q &= .Update("tbkeluar")

                        .Add()
                        .Items("faktur", oldfaktur, False)
                        .Items("id_produk", dr("id_produk"), False)
                        .Items("nama_produk", dr("nama_produk"), False)
                        .Items("kategori", dr("kategori"), False)
                        .Items("kode_produk", dr("kode_produk"), False)
                        .Items("harga_pokok", dr("harga_pokok"), False)
                        .Items("harga_jual", dr("harga_pokok"), False)
                        .Items("qty", dr("qty"), False)
                        .Items("potongan", 0, False)
                        .Items("laba", 0, False)
                        .Items("total", dr("harga_pokok") * dr("qty"), False)
                        q &= .Update("tbdetailkeluar")

                        .Edit("id_produk='" & SqlText(dr("id_produk")) & "'")
                        ' Stock is lowered by the purchased quantity, for example "stok-3"; unlike
                        ' every other Items call here this one passes True, giving a column
                        ' expression instead of a literal.
                        .Items("stok", "stok-" & dr("qty"), True)
                        q &= db.Update("tbproduk")

                        q &= SetMutasi(oldfaktur, dr("id_produk"), "keluar", dr("qty"))

                        ' SN
                        For Each drxx As DataRow In dgvSN.DataSource.Select(String.Format("id_produk='{0}' and faktur='{1}'", dr("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                            ' Serials come from the loaded dgvSN table, matched by product and
                            ' invoice; each is removed from tbsnproduk and recorded in tbsnkeluar
                            ' under the new outgoing invoice.
                            q &= "delete from tbsnproduk where sn='" & SqlText(drxx("sn")) & "' and id_produk='" & SqlText(drxx("id_produk")) & "' limit 1;"
                            .Add()
                            .Items("sn", drxx("sn"), False)
                            .Items("id_produk", drxx("id_produk"), False)
                            .Items("faktur", oldfaktur, False)
                            q &= .Update("tbsnkeluar")
                        Next

                    End With
                Next
                q &= "delete from tbMasuk where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                q &= "delete from tbsnMasuk where faktur='" & SqlText(.Cells("faktur").Value) & "';"

                ' The whole batch goes to one db.Execute call, then tampil reloads the day before
                ' the selection is restored.
                db.Execute(q, True, True, True)
                tampil()
            End With
            .setBaris(oldindex)
        End With
    End Sub


    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, and the escaping lets values
    ''' sit inside the single-quoted literals of the batch.
    ''' </summary>
    Private Function SqlText(value As Object) As String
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
            ' Any exception in this block, including having no current row, is reported as a
            ' missing printer.
            If MsgBox("Cetak Faktur " & dgv.CurrentRow.Cells("faktur").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cetak Ulang Transaksi") = MsgBoxResult.No Then
                Exit Sub
            End If
            CetakFakturMasuk(dgv.CurrentRow.Cells("faktur").Value, False, "")
        Catch ex As Exception
            MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
        End Try
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub
    Sub FILTERSN()
        If cFilter.SelectedIndex = 2 Then
            Exit Sub
        End If
        ' With no rows, filtering on a faktur value no row is expected to have empties the serial
        ' grid.
        If dgv.RowCount = 0 Then
            dgvSN.Filter("faktur='xxx'")
            Exit Sub
        End If
        Try
            If dgv.CurrentRow.Index < 0 Then
                Exit Sub
            End If
            ' The invoice view shows every serial of the invoice; the detail view narrows to the
            ' product on that line, and rows with sn '-' are hidden in both.
            If cFilter.SelectedIndex = 0 Then
                dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
            Else
                dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        ' The side grid gets 250 pixels only while it shows rows and collapses to 0 otherwise; the
        ' event fires as filtering shows or hides rows.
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
