Public Class frmLaporKeluar
    ''' <summary>
    ''' One table per view mode, each replaced on every tampil; hitung reads whichever one matches
    ''' the current cFilter index.
    ''' </summary>
    Dim dtRingkas, dtdetail, dtSN As DataTable
    ''' <summary>
    ''' Holds the main window so that its key presses reach frm_KeyDown; WithEvents is what lets the
    ''' Handles frm.KeyDown clause attach.
    ''' </summary>
    Dim WithEvents frm As Form = frmMain
    ''' <summary>
    ''' Reloads whenever the form becomes enabled again, so changes made while it was disabled
    ''' appear at once.
    ''' </summary>
    Private Sub frmPenjualan_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Enabled Then tampil()
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles backslashes and single quotes so it can sit inside a
    ''' quoted MySQL literal; for example O'Neil becomes O''Neil, and Nothing becomes an empty
    ''' string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Re-queries everything for the Tgl1 to Tgl2 range. It loads the serial table first, then the
    ''' main grid for the current mode. It then calls refreshoperator, hitung and FILTERSN in that
    ''' order: the operator choice is reset, the visible rows are totalled, and the serial list is
    ''' narrowed to the selected row.
    ''' </summary>
    Sub tampil()

        ' Every serial sold in the range, whatever the mode; FILTERSN narrows the view of it, and
        ' HapusTransaksi selects rows from its underlying table.
        dgvSN.DataSource = db.GetDatatable("select tbsnkeluar.faktur,sn,id_produk from tbsnkeluar,tbkeluar where tbsnkeluar.faktur=tbkeluar.faktur and tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value))
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgv.DataSource = Nothing
        ' Re-enabled on each load because the SN branch below turns it off.
        bHapus.Enabled = True
        If cFilter.SelectedIndex = 0 Then
            ' Invoice mode gives one row per invoice. modal sums harga_pokok*qty over the
            ' invoice's lines, so lines of 2 at 50,000 and 1 at 30,000 give 130,000. total comes
            ' from the invoice header.
            dtRingkas = db.GetDatatable("select tbkeluar.faktur as 'faktur',tanggal,waktu,sum(harga_pokok * qty) as 'modal', harga_pokok, tbkeluar.total as 'total',bayar,pembayaran,nama_customer,alamat_customer,telp,keterangan,operator from tbkeluar,tbdetailkeluar where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbkeluar.faktur=tbdetailkeluar.faktur group by tbkeluar.faktur")
            dgv.DataSource = dtRingkas
            ' Hidden columns stay in the table, and hitung still reads modal from them.
            dgv.Columns("modal").Visible = False
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            bHapus.Text = "[DEL] Hapus"
        ElseIf cFilter.SelectedIndex = 1 Then
            ' Item mode gives one row per sold line. The hidden id_produk is kept because
            ' ReturBarang and FILTERSN look it up.
            dtdetail = db.GetDatatable("select tbkeluar.faktur,tanggal,waktu,id_produk,kode_produk,(harga_pokok * qty) as 'modal', nama_produk,harga_pokok,harga_jual,potongan, qty,tbdetailkeluar.total, nama_customer,operator from tbkeluar,tbdetailkeluar where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbkeluar.faktur=tbdetailkeluar.faktur")
            dgv.DataSource = dtdetail
            dgv.Columns("modal").Visible = False
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
        Else
            ' Serial mode gives one row per serial, joined on both invoice and product. qty is the
            ' text '1', and total is the unit price less discount.
            dtSN = db.GetDatatable("select tbkeluar.faktur,tanggal,waktu,tbsnkeluar.id_produk,kode_produk, nama_produk,sn,harga_pokok as 'modal',harga_jual,potongan,'1' as qty ,(harga_jual-potongan) as 'total' , nama_customer,operator from tbkeluar,tbdetailkeluar,tbsnkeluar where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbkeluar.faktur=tbdetailkeluar.faktur and tbsnkeluar.faktur=tbdetailkeluar.faktur and tbsnkeluar.id_produk=tbdetailkeluar.id_produk")
            dgv.DataSource = dtSN
            dgv.Columns("id_produk").Visible = False
            dgv.Columns("modal").Visible = False
            bHapus.Text = "[DEL] Retur"
            bHapus.Enabled = False
            dgv.Columns("total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            With dgv.Columns("total").DefaultCellStyle
                ' Thousands grouping; under an English culture 1500000 shows as 1,500,000.
                .Format = "#,##0"
                .Alignment = DataGridViewContentAlignment.MiddleRight
                .Padding = New Padding(0,
                                       0,
                                       15,
                                       0)
            End With
        End If
        refreshoperator()
        hitung()
        FILTERSN()
    End Sub

    ''' <summary>
    ''' The mode decides the action: invoice mode deletes the whole sale, item mode returns a line,
    ''' and serial mode returns by serial. Any error in the serial branch, such as having no current
    ''' row, is silently ignored.
    ''' </summary>
    Private Sub bHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapus.Click
        If cFilter.SelectedIndex = 0 Then
            HapusTransaksi()
        ElseIf cFilter.SelectedIndex = 1 Then
            ReturBarang()
        Else
            Try
                ReturBarang(dgv.CurrentRow.Cells("sn").Value)
            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Records a return as a new sale with negative amounts: a tbkeluar header and a tbdetailkeluar
    ''' line. For stocked products it also adds the quantity back and logs a mutation. All
    ''' statements run in one Execute batch. An empty SN means the call came from item mode.
    ''' </summary>
    Sub ReturBarang(Optional ByVal SN As String = "")
        ' A non-zero second column means dgvSN_RowStateChanged found serials for the selected
        ' line. Such lines are refused here and must be returned from serial mode.
        If tabel.ColumnStyles(1).Width <> 0 And SN = "" Then
            MsgBox("Tidak dapat retur barang dengan SN menggunakan metode ini", MsgBoxStyle.Exclamation, "Kesalahan")
            Exit Sub
        End If
        With dgv
            With .CurrentRow
                Dim ID_pro As String = .Cells("id_produk").Value
                Dim Faktur_Jual As String = .Cells("faktur").Value
                Dim Kode_Pro As String = .Cells("kode_produk").Value
                Dim Nama_Pro As String = .Cells("nama_produk").Value
                Dim Hrg_Jual As String = .Cells("harga_jual").Value
                Dim Potongan As String = .Cells("potongan").Value
                Dim Nama_Cus As String = .Cells("nama_customer").Value
                Dim Qty As String = .Cells("qty").Value
                ' Fetches cost, category, customer address, phone and the original date and time
                ' for this invoice line. Rows(0) throws if the line is no longer inside the chosen
                ' date range.
                Dim x As DataRow = db.GetDatatable("select harga_pokok,kategori,alamat_customer,telp,tanggal,waktu from tbkeluar,tbdetailkeluar where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbkeluar.faktur=tbdetailkeluar.faktur and tbdetailkeluar.faktur='" & SqlText(Faktur_Jual) & "' and id_produk='" & SqlText(ID_pro) & "'").Rows(0)
                Dim Hrg_Pokok As String = x("harga_pokok")
                Dim Kategori_Pro As String = x("kategori")
                Dim Alamat_Cus As String = x("alamat_customer")
                Dim Telp As String = x("telp")

                Dim _Keterangan As String
                _Keterangan = "Retur Transaksi " & Faktur_Jual & " Produk " & Nama_Pro & " Tanggal " & x("tanggal") & " Pukul " & x("waktu")
                ' The position is captured before the grid is reloaded, then handed to setBaris at
                ' the end.
                Dim baris = .Index - 1
                Dim StrQty As String


                ' Cancelling or clearing the box leaves without changes, and non-numeric text asks
                ' again. A value is accepted when Val of it does not exceed the sold qty; with 3
                ' sold, 5 is rejected and 2 is accepted.
                Do
                    StrQty = InputBox("Masukkan Qty/Jumlah yang diretur!", "Retur Penjualan " & Nama_Pro, Qty)
                    If StrQty = "" Then Exit Sub
                    If Not IsNumeric(StrQty) Then
                        MsgBox("Harap isi qty dengan benar", MsgBoxStyle.Exclamation, "Kesalahan")
                    ElseIf Val(StrQty) <= Val(Qty) Then
                        Exit Do
                    Else
                        MsgBox("Qty tidak boleh lebih dari qty penjualan!", MsgBoxStyle.Exclamation, "Kesalahan")
                    End If
                Loop
                Qty = StrQty

                ' Relies on implicit string-to-number conversion. For price 100,000, discount
                ' 5,000 and qty 2, Total_Keluar is 190,000; with cost 80,000, Laba_Bersih is
                ' 190,000 − 160,000 = 30,000.
                Dim Total_Keluar As String = (Hrg_Jual - Potongan) * Qty
                Dim Laba_Bersih As String = Total_Keluar - Hrg_Pokok * Qty


                With db
                    Dim FAKTUR As String = .Notis("tbkeluar", "faktur", "KL", 10)

                    Dim _sql As String '1 eksekusi semua

                    ' Add, Items and Update build statement text that is appended to _sql rather
                    ' than run now, so nothing is written unless the batch at Execute runs.
                    .Add()
                    .Items("faktur", FAKTUR, False)
                    .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                    .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                    ' Negative total and bayar make range sums net out the refund.
                    .Items("total", -Total_Keluar, False)
                    .Items("bayar", -Total_Keluar, False)
                    .Items("pembayaran", "Tunai", False)
                    .Items("nama_customer", Nama_Cus, False)
                    .Items("alamat_customer", Alamat_Cus, False)
                    .Items("telp", Telp, False)
                    .Items("keterangan", _Keterangan, False)
                    .Items("operator", Log.Username, False)
                    _sql = .Update("tbkeluar")

                    .Add()
                    .Items("faktur", FAKTUR, False)
                    .Items("id_produk", ID_pro, False)
                    .Items("nama_produk", Nama_Pro, False)
                    .Items("kategori", Kategori_Pro, False)
                    .Items("kode_produk", Kode_Pro, False)
                    .Items("harga_pokok", Hrg_Pokok, False)
                    .Items("harga_jual", Hrg_Jual, False)
                    ' qty, total and laba are negated while the prices stay positive, so
                    ' (harga_jual − potongan) × qty still equals total: 95,000 × −2 = −190,000.
                    .Items("qty", -Qty, False)
                    .Items("potongan", Potongan, False)
                    .Items("total", -Total_Keluar, False)
                    .Items("laba", -Laba_Bersih, False)
                    _sql &= .Update("tbdetailkeluar")

                    ' Products whose id contains '#' get only the sale records, with no stock
                    ' change or mutation.
                    If Not ID_pro.Contains("#") Then
                        .Edit("id_produk='" & SqlText(ID_pro) & "'")
                        ' Unlike the literal values above, the third argument is True here,
                        ' because the value is the expression stok+Qty.
                        .Items("stok", "stok+" & Qty, True)
                        _sql &= db.Update("tbproduk")
                        ' The mutation is logged as "keluar" with a negative qty, which offsets
                        ' the original outgoing movement.
                        _sql &= SetMutasi(FAKTUR, ID_pro, "keluar", -Qty)
                    End If
                    .Execute(_sql, True, True, True)
                    tampil()


                    MsgBox("Kembali Rp " & FormatNumber(Total_Keluar, 0), MsgBoxStyle.Information, "Retur Penjualan Berhasil")

                End With

                tampil()
                
                hitung()
                ' Restores the position captured before the grids were rebuilt.
                dgv.setBaris(baris)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Deletes a sale. For each stocked line it writes a purchase record in tbMasuk and
    ''' tbdetailMasuk at cost, with the customer as supplier. It then adds the stock back, logs a
    ''' "masuk" mutation and re-registers the line's serials. Finally it removes the sale header and
    ''' serial rows, all in one batch.
    ''' </summary>
    Sub HapusTransaksi()
        With dgv
            With .CurrentRow
                Dim baris = .Index - 1

                ' Only No aborts; any other answer continues.
                Dim Msg As MsgBoxResult = MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.Question + vbYesNo, "Hapus Penjualan")
                If Msg = MsgBoxResult.No Then Exit Sub


                Dim _sql As String = ""
                ' Lines are read from the database, not the grid, so every line of the invoice is
                ' handled whatever filter is active.
                Dim dt As DataTable = db.GetDatatable("select * from tbdetailkeluar where faktur='" & SqlText(.Cells("faktur").Value) & "'")
                For Each dr As DataRow In dt.Rows
                    With db
                        Dim FAKTUR As String
                        ' Lines whose id contains '#' produce no purchase record, stock change or
                        ' serials.
                        If Not dr("id_produk").ToString.Contains("#") Then
                            ' A new invoice number is requested for each line, so a sale of three
                            ' stocked products yields three tbMasuk records.
                            FAKTUR = .Notis("tbMasuk", "faktur", "MS", 10)
                            .Add()
                            .Items("faktur", FAKTUR, False)
                            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                            ' The value is at cost, harga_pokok × qty; 2 × 50,000 gives 100,000.
                            .Items("total", dr("harga_pokok") * dr("qty"), False)
                            .Items("bayar", dr("harga_pokok") * dr("qty"), False)
                            .Items("pembayaran", "Tunai", False)
                            ' Customer columns are read from the grid row. They exist only in
                            ' invoice mode's table, which is the only mode that calls this method.
                            .Items("nama_supplier", dgv.CurrentRow.Cells("nama_customer").Value, False)
                            .Items("alamat_supplier", dgv.CurrentRow.Cells("alamat_customer").Value, False)
                            .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                            .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                            .Items("akses", "Hapus Transaksi Penjualan", False)

                            .Items("operator", Log.Username, False)
                            _sql &= .Update("tbMasuk")

                            .Add()
                            .Items("faktur", FAKTUR, False)
                            .Items("id_produk", dr("id_produk"), False)
                            .Items("nama_produk", dr("nama_produk"), False)
                            .Items("kategori", dr("kategori"), False)
                            .Items("kode_produk", dr("kode_produk"), False)
                            .Items("harga_pokok", dr("harga_pokok"), False)
                            .Items("harga_jual", dr("harga_jual"), False)
                            .Items("qty", dr("qty"), False)
                            .Items("total", dr("harga_pokok") * dr("qty"), False)
                            _sql &= .Update("tbdetailMasuk")

                            .Edit("id_produk='" & SqlText(dr("id_produk")) & "'")
                            .Items("stok", "stok+" & dr("qty"), True)
                            _sql &= db.Update("tbproduk")

                            _sql &= SetMutasi(FAKTUR, dr("id_produk"), "masuk", dr("qty"))
                            ' DataTable.Select works on the whole serial table and ignores the
                            ' grid's current filter. It picks serials matching this product and
                            ' invoice, and the Object cast makes the call late-bound.
                            For Each drSN As DataRow In CType(dgvSN.DataSource, Object).Select(String.Format("id_produk='{0}' and faktur='{1}'", dr("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                                .Add()
                                .Items("sn", drSN("sn"), False)
                                .Items("id_produk", drSN("id_produk"), False)
                                ' Each serial goes back into tbsnproduk and is also recorded in
                                ' tbsnmasuk under the new purchase invoice.
                                _sql &= .Update("tbsnproduk")

                                .Add()
                                .Items("sn", drSN("sn"), False)
                                .Items("id_produk", drSN("id_produk"), False)
                                .Items("faktur", FAKTUR, False)
                                _sql &= .Update("tbsnmasuk")
                            Next
                        End If

                    End With

                Next

                ' The header and serial deletes come last in the batch, after all the restock
                ' statements.
                _sql &= "delete from tbkeluar where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                _sql &= "delete from tbsnkeluar where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                db.Execute(_sql, True, True, True)
                tampil()
                hitung()
                dgv.setBaris(baris)
            End With
        End With

    End Sub

    ''' <summary>
    ''' Changing the operator only re-filters the loaded rows, without a new query.
    ''' </summary>
    Private Sub cOperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub
    ''' <summary>
    ''' Each mode uses a different table, so changing mode re-queries.
    ''' </summary>
    Private Sub CFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub

    ''' <summary>
    ''' The list is 'SEMUA' followed by each username. The union's single column takes the name
    ''' SEMUA, which is why DisplayMember uses it. Errors are swallowed, leaving the previous list
    ''' in place.
    ''' </summary>
    Sub refreshoperator()
        Try
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Builds a row filter for dgv's view. SEMUA matches any operator through like '%%'. Invoice
    ''' mode searches faktur, item mode searches name or code, and serial mode also searches sn. For
    ''' example, "abc" with operator kasir1 in item mode gives (nama_produk like '%abc%' or
    ''' kode_produk like '%abc%') and operator ='kasir1'.
    ''' </summary>
    Sub FilterData()
        Dim operater As String = cOperator.Text
        If operater = "SEMUA" Then
            operater = " like '%%'"
        Else
            operater = "='" & operater.Replace("'", "''") & "'"
        End If
        Dim cari As String = tCari.Text.Replace("'", "''")


        Dim sql As String

        If cFilter.SelectedIndex = 0 Then
            sql = "faktur like '%" & cari & "%' and operator " & operater
        ElseIf cFilter.SelectedIndex = 1 Then
            sql = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%') and operator " & operater
        Else
            sql = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%' or sn like '%" & cari & "%') and operator " & operater
        End If
        dgv.Filter(sql)
        hitung()

    End Sub

    Private Sub TCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
       FilterData()
    End Sub

    ''' <summary>
    ''' Sums total and modal over DefaultView, so only rows passing the current filter count, and
    ''' profit is their difference. Totals of 500,000 against cost of 350,000 show profit 150,000.
    ''' lInfo shows visible/all, such as 4/10.
    ''' </summary>
    Sub hitung()
        Dim dt As DataTable

        If cFilter.SelectedIndex = 0 Then
            dt = dtRingkas
        ElseIf cFilter.SelectedIndex = 1 Then
            dt = dtdetail
        Else : dt = dtSN
        End If
        Dim modal, jumlah As Decimal
        For Each dv As DataRowView In dt.DefaultView
            jumlah += dv("total")
            modal += dv("modal")
        Next
        tTotal.Text = FormatNumber(jumlah, 0)
        tHPP.Text = FormatNumber(modal, 0)
        tLaba.Text = FormatNumber(jumlah - modal, 0)
        lInfo.Text = "Total Transaksi : " & dt.DefaultView.Count & "/" & dt.Rows.Count
    End Sub


    ''' <summary>
    ''' Setting SelectedIndex from -1 to 0 raises SelectedIndexChanged, so the first tampil runs
    ''' here.
    ''' </summary>
    Private Sub frmLaporKeluar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.Items.Add("Filter SN")
        cFilter.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Each time the form is shown, both dates reset to today and the data reloads.
    ''' </summary>
    Private Sub frmLaporKeluar_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Tgl1.Value = Today
            Tgl2.Value = Today
            tampil()
            SelectMenu(frmLaporan.mnKeluar)
        End If
    End Sub

    ''' <summary>
    ''' F8 switches between invoice and item mode only, and only while this form is visible; from
    ''' serial mode it goes to invoice mode.
    ''' </summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles frm.KeyDown
        If Me.Visible Then
            If e.KeyCode = Keys.F8 Then
                If cFilter.SelectedIndex = 0 Then
                    cFilter.SelectedIndex = 1
                Else
                    cFilter.SelectedIndex = 0
                End If
            End If
        End If


    End Sub

    Private Sub bRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    ''' <summary>
    ''' The print form receives the same date range before it opens.
    ''' </summary>
    Private Sub bPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrint.Click
        frmCetakKeluar.Tgl1.Value = Tgl1.Value
        frmCetakKeluar.Tgl2.Value = Tgl2.Value
        ShowFormX(frmCetakKeluar, frmMain)
    End Sub


    Private Sub DGV_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub

  

    ''' <summary>
    ''' Narrows the serial grid to the selected row's serials and drops '-' entries. In serial mode
    ''' the serial grid is left as loaded. An empty main grid gets a filter meant to match no
    ''' invoice, and any error, such as having no current row, is ignored.
    ''' </summary>
    Sub FILTERSN()
        If cFilter.SelectedIndex = 2 Then Exit Sub
        If dgv.RowCount = 0 Then
            dgvSN.Filter("faktur='xxx'")
            Exit Sub
        End If

        Try
            If dgv.CurrentRow.Index < 0 Then Exit Sub
            If cFilter.SelectedIndex = 0 Then
                dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
            Else
                ' Item mode matches product and invoice together, because the same product can
                ' appear on several invoices.
                dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The serial column is 250 px wide when the serial grid has rows outside serial mode, and
    ''' hidden otherwise; ReturBarang reads this width.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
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
