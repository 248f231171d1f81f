Imports MySql.Data.MySqlClient

''' <summary>
''' Lists one day's outgoing sales in one of three views picked by cFilter: index 0 shows one row
''' per invoice, 1 one row per line item, 2 one row per serial number. A side grid, dgvSN, lists the
''' serial numbers of the selected row. tampil reloads the data for the date in tgl and rebinds the
''' grid and the operator and customer lists, then FILTERSN and FilterData apply the in-memory
''' filters and hitung recomputes the totals. The delete button either deletes a whole invoice and
''' puts its stock back, or books a return as a negative sale. Both build one SQL script, run it
''' through db.Execute and then reload the screen.
''' </summary>
Public Class frmKeluar
    ''' <summary>
    ''' dtRingkas holds invoice rows and dtdetail holds line-item rows; hitung sums dtRingkas in
    ''' view 0 and dtdetail in the other views.
    ''' </summary>
    Dim dtRingkas, dtdetail, dtSN As DataTable
    ''' <summary>
    ''' Stays true while tampil rebinds the combo boxes, because rebinding raises their
    ''' SelectedIndexChanged handlers and FilterData must not run against half-loaded data.
    ''' </summary>
    Dim pending As Boolean
    ''' <summary>
    ''' The main form's KeyDown is handled here, so the F8 shortcut works whichever child control
    ''' has focus.
    ''' </summary>
    Private WithEvents frm As Form = frmMain

    ''' <summary>
    ''' Reloads when the form is enabled again, so changes saved elsewhere show up.
    ''' </summary>
    Private Sub frmKeluar_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            tampil()
        End If
    End Sub

    ''' <summary>
    ''' The order of the three items matters, because every method tests indexes 0, 1 and 2. Setting
    ''' SelectedIndex raises CFilter_SelectedIndexChanged, which performs the first tampil.
    ''' </summary>
    Private Sub FrmKeluar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' KeyPreview lets the main form see key presses before its focused control does, which
        ' frm_KeyDown relies on.
        frm.KeyPreview = True
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.Items.Add("Filter SN")
        cFilter.SelectedIndex = 0
    End Sub

    Sub tampil()
        pending = True

        ' Loads every serial for the chosen day at once. FILTERSN narrows it per selected row, and
        ' HapusTransaksi reads this DataTable to find the serials it restores.
        dgvSN.DataSource = db.GetDatatable("select tbsnKeluar.faktur,sn,id_produk from tbsnKeluar,tbKeluar where tbsnKeluar.faktur=tbKeluar.faktur and tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' The three views bind tables with different columns, so the old binding is cleared before
        ' the new table is bound.
        dgv.DataSource = Nothing

        bHapus.Enabled = True


        If cFilter.SelectedIndex = 0 Then
            dtRingkas = db.GetDatatable("select * from tbKeluar where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' order by tbKeluar.faktur asc")
            dgv.DataSource = dtRingkas
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            bHapus.Text = "[DEL] Hapus"

            ' hitung runs at the end of tampil and assigns bHapus.Enabled again, so this value
            ' lasts only until then.
            bHapus.Enabled = Leveling.LevelIndex = 0
        ElseIf cFilter.SelectedIndex = 1 Then
            dtdetail = db.GetDatatable("select tbKeluar.faktur,waktu,id_produk,kode_produk, nama_produk," & _
                                       "harga_jual,potongan, qty,tbdetailKeluar.total, nama_customer,operator from tbKeluar,tbdetailKeluar where tanggal='" & _
                                       Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbKeluar.faktur=tbdetailKeluar.faktur order by tbKeluar.faktur asc")
            dgv.DataSource = dtdetail
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
        Else
            ' One row per serial: qty is the literal '1' and total is harga_jual minus potongan.
            ' For example, a price of 1,500,000 with a 50,000 cut gives 1,450,000 per row.
            dtSN = db.GetDatatable("select tbKeluar.faktur,waktu,tbsnKeluar.id_produk,kode_produk, nama_produk,sn," & _
                                       "harga_jual,potongan,'1' as qty ,(harga_jual-potongan) as 'total' , " & _
                                       "nama_customer,operator from tbKeluar,tbdetailKeluar,tbsnKeluar where " & _
                                       "tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and " & _
                                       "tbKeluar.faktur=tbdetailKeluar.faktur and " & _
                                       "tbsnKeluar.faktur=tbdetailKeluar.faktur and " & _
                                       "tbsnKeluar.id_produk=tbdetailKeluar.id_produk")
            dgv.DataSource = dtSN
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
            bHapus.Enabled = False


            ' Shows totals right-aligned with thousands separators, so 1450000 appears as
            ' 1,450,000.
            dgv.Columns("total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            With dgv.Columns("total").DefaultCellStyle
                .Format = "#,##0"
                .Alignment = DataGridViewContentAlignment.MiddleRight
                .Padding = New Padding(0, 0, 15, 0)
            End With

        End If

        ' pending is still true here, so the combo change events return early. pending is cleared
        ' afterwards and the filters are applied once.
        refreshoperator()
        refreshcustomer()
        pending = False
        FILTERSN()
        FilterData()
    End Sub

    Sub refreshoperator()
        Try
            ' The union puts the literal 'SEMUA' in the first row, and the result column takes
            ' that literal as its name, which is why DisplayMember is "SEMUA". Any error is
            ' ignored and leaves the list as it was.
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Sub refreshcustomer()
        Try
            ' Only customers who bought on the chosen day are offered.
            cCustomer.DataSource = db.GetDatatable("select 'SEMUA' union select distinct(nama_customer) from tbKeluar where tanggal='" + ToDate(tgl.Value) + "'")
            cCustomer.DisplayMember = "SEMUA"
            cCustomer.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a row-filter expression from the search box, operator and customer. "SEMUA" becomes
    ''' like '%%', which matches any value. For example, operator kasir1 in view 0 gives: faktur
    ''' like '%x%' and operator ='kasir1' and nama_customer like '%%'.
    ''' </summary>
    Sub FilterData()
        If pending Then
            Return
        End If
        Try
            Dim KEY As String
            Dim Op = cOperator.Text
            Dim Cst = cCustomer.Text
            If Op = "SEMUA" Then
                Op = " like '%%'"
            Else
                Op = "='" & Op.Replace("'", "''") & "'"
            End If

            If Cst = "SEMUA" Then
                Cst = " like '%%'"
            Else
                Cst = "='" & Cst.Replace("'", "''") & "'"
            End If
            Dim cari As String = tCari.Text.Replace("'", "''")
            ' View 0 searches the invoice number, view 1 the product name or code, and view 2 also
            ' the serial.
            If cFilter.SelectedIndex = 0 Then
                KEY = "faktur like '%" & cari & "%' and operator " & Op & " and nama_customer " & Cst
            ElseIf cFilter.SelectedIndex = 1 Then
                KEY = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%') and operator " & Op & " and nama_customer " & Cst
            Else
                KEY = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%' or sn like '%" & cari & "%') and operator " & Op & " and nama_customer " & Cst
            End If

            dgv.Filter(KEY)
        Catch ex As Exception
        End Try
        ' Runs even if filtering throws, so the totals follow whatever rows remain visible.
        hitung()
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub Tgl_ValueChanged(sender As Object, e As EventArgs) Handles tgl.ValueChanged
        tampil()
        FilterData()
    End Sub

    ''' <summary>
    ''' Each view reads from a different set of tables, so switching views forces a full reload.
    ''' </summary>
    Private Sub CFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub

    Private Sub BTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        ShowFormX(frmTambahKeluar, frmMain)
    End Sub

    ''' <summary>
    ''' Reloads every time the form is shown and highlights its menu entry.
    ''' </summary>
    Private Sub frmKeluar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tampil()
            SelectMenu(frmTransaksi.mnKeluar)
        End If
    End Sub
    ''' <summary>
    ''' Sums the total column over DefaultView, which only holds the rows that pass the filter. If 3
    ''' of 10 invoices match, lInfo reads "Total Transaksi : 3/10". On Error Resume Next skips any
    ''' statement that fails, for example on a null table or a DBNull total.
    ''' </summary>
    Sub hitung()
        ' The delete/return button ends up enabled only when the user's level equals GetLevels(1).
        bHapus.Enabled = Log.Level = GetLevels(1)
        On Error Resume Next

        Dim dt As DataTable
        Dim total As Decimal = 0

        If cFilter.SelectedIndex = 0 Then
            dt = dtRingkas
        ElseIf cFilter.SelectedIndex = 1 Then
            dt = dtdetail
        Else
            dt = dtSN
        End If

        For Each row As DataRowView In dt.DefaultView
            total += row("total")
        Next

        lTotal.Text = "Total Keluar : " & FormatNumber(total, 0)
        lInfo.Text = "Total Transaksi : " & dt.DefaultView.Count & "/" & dt.Rows.Count


    End Sub

    ''' <summary>
    ''' Keeps the totals in step as rows are shown, hidden or selected.
    ''' </summary>
    Private Sub dgv_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged
        hitung()
    End Sub

    ''' <summary>
    ''' View 0 deletes the whole invoice, view 1 returns a line item, and view 2 returns the single
    ''' serial in the current row. In view 2, errors are shown in a message.
    ''' </summary>
    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        If cFilter.SelectedIndex = 0 Then
            HapusTransaksi()
        ElseIf cFilter.SelectedIndex = 1 Then
            ReturBarang()
        Else
            Try
                ReturBarang(dgv.CurrentRow.Cells("sn").Value)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Kesalahan")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Records a return as a new invoice with negative money and a negative qty, and adds the
    ''' returned quantity back to stock.
    ''' </summary>
    Sub ReturBarang(Optional ByVal SN As String = "")

        ' A nonzero side column means the selected line has serials, so such a line can only be
        ' returned one serial at a time from view 2.
        If tabel.ColumnStyles(1).Width <> 0 And SN = "" Then
            MsgBox("Tidak dapat retur barang dengan SN menggunakan metode ini", MsgBoxStyle.Exclamation, "Kesalahan")
            Exit Sub
        End If
        With dgv.CurrentRow
            ' Remembers the row above the current one, so the selection can be restored after the
            ' reload.
            Dim idx = .Index - 1
            Dim ID As String = .Cells("id_produk").Value
            Dim FK As String = .Cells("faktur").Value
            Dim KODE As String = .Cells("kode_produk").Value
            Dim NAMA As String = .Cells("nama_produk").Value
            Dim HARGA As String = .Cells("harga_jual").Value
            Dim POT As String = .Cells("potongan").Value
            Dim cust As String = .Cells("nama_customer").Value
            Dim qty As String = .Cells("qty").Value

            ' Reads the cost price, category and customer details of the original line. Rows(0)
            ' throws if no line matches on the chosen date.
            With db.GetDatatable("select harga_pokok,kategori,alamat_customer,telp,tanggal,waktu from tbKeluar,tbdetailKeluar where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbKeluar.faktur=tbdetailKeluar.faktur and tbdetailKeluar.faktur='" & MySqlHelper.EscapeString(FK) & "' and id_produk='" & MySqlHelper.EscapeString(ID) & "'").Rows(0)
                Dim HP As String = .Item("harga_pokok")
                Dim KAT As String = .Item("kategori")
                Dim ALAMAT As String = .Item("alamat_customer")
                Dim TELP As String = .Item("telp")
                Dim KET As String = "Retur Transaksi " & FK & " Produk " & NAMA & " Tanggal " & .Item("tanggal") & " Pukul " & .Item("waktu")
                Dim nqty As String
                ' Repeats until the input is blank, which cancels, or is numeric and no larger
                ' than the quantity sold. For example, if 5 were sold, 7 is rejected and 2 is
                ' accepted.
                Do
                    nqty = InputBox("Masukkan Qty/Jumlah yang diretur!", "Retur Keluar " & NAMA, qty)
                    If nqty = "" Then Exit Sub
                    If Not IsNumeric(nqty) OrElse CDbl(nqty) <= 0 Then
                        MsgBox("Harap isi qty dengan benar", MsgBoxStyle.Exclamation, "Kesalahan")
                    ElseIf CDbl(nqty) > CDbl(qty) Then
                        MsgBox("Qty tidak boleh lebih dari qty Keluar!", MsgBoxStyle.Exclamation, "Kesalahan")
                    Else
                        Exit Do
                    End If
                Loop
                qty = nqty
                ' The refund is (price minus cut) times qty, and profit is the refund minus cost
                ' times qty. For example, 100,000 minus 10,000 times 2 gives 180,000; with a cost
                ' of 80,000 the profit is 20,000. Both are stored negated.
                Dim NomKeluar As String = (HARGA - POT) * qty
                Dim laba As String = NomKeluar - HP * qty

                With db
                    ' The same fakturx links the new header row and its detail row.
                    Dim fakturx As String = .Notis("tbKeluar", "faktur", "KL", 10)
                    .Add()
                    .Items("faktur", fakturx, False)
                    .Items("tanggal", Format(Today(), "yyyy-MM-dd"), False)
                    .Items("waktu", Format(TimeOfDay(), "HH:mm:ss"), False)
                    .Items("total", -NomKeluar, False)
                    .Items("bayar", -NomKeluar, False)
                    .Items("pembayaran", "Tunai", False)
                    .Items("nama_customer", cust, False)
                    .Items("alamat_customer", ALAMAT, False)
                    .Items("telp", TELP, False)
                    .Items("keterangan", KET, False)
                    .Items("operator", Log.Username, False)
                    Dim query As String = .Update("tbKeluar")

                    .Add()
                    .Items("faktur", fakturx, False)
                    .Items("id_produk", ID, False)
                    .Items("nama_produk", NAMA, False)
                    .Items("kategori", KAT, False)
                    .Items("kode_produk", KODE, False)
                    .Items("harga_pokok", HP, False)
                    .Items("harga_jual", HARGA, False)
                    .Items("qty", -qty, False)
                    .Items("potongan", POT, False)
                    .Items("total", -NomKeluar, False)
                    .Items("laba", -laba, False)
                    query += .Update("tbdetailKeluar")
                    ' Product IDs containing # skip the stock and mutation updates, but the
                    ' negative sale is still recorded.
                    If Not ID.Contains("#") Then
                        .Edit("id_produk='" & MySqlHelper.EscapeString(ID) & "'")
                        ' The True flag writes stok+qty as an expression, so the database adds to
                        ' the current stock instead of overwriting it.
                        .Items("stok", "stok+" & qty, True)
                        query += db.Update("tbproduk")

                        query += SetMutasi(fakturx, ID, "Keluar", -qty)
                        ' A serial returned from view 2 goes back among the product's serials.
                        If SN <> "" Then
                            .Add()
                            .Items("sn", SN, False)
                            .Items("id_produk", ID, False)
                            query += .Update("tbsnproduk")
                        End If
                    End If
                    ' Header, detail, stock and mutation statements are sent together as one
                    ' script.
                    .Execute(query, True, True, True)
                    tampil()
                    ' Shows the amount to hand back to the customer.
                    MsgBox("Kembali Rp " & FormatNumber(NomKeluar, 0), MsgBoxStyle.Information, "Retur Keluar Berhasil")
                End With

                tampil()

            End With
            ' Restores the selection near the returned row.
            dgv.setBaris(idx)
        End With


    End Sub
    ''' <summary>
    ''' Puts each line of the selected invoice back as an incoming purchase at cost price. It adds
    ''' the stock back, writes a mutation and re-registers the line's serials, then deletes the
    ''' invoice header and its serial rows. Any exception is swallowed; because the script only runs
    ''' at the end, a failure while building it writes nothing.
    ''' </summary>
    Public Sub HapusTransaksi()
        Try
            With dgv.CurrentRow
                Dim idx = .Index - 1
                If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Keluar") = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Mono's message box disables and re-enables the main form, whose EnabledChanged
                ' reloads this list; the row asked about is made current again for the reads below.
                dgv.SetBarisX(.Cells("faktur").Value)
                Dim query As String = ""
                ' Reads the invoice's lines fresh from the database rather than from the grid.
                For Each dr As DataRow In db.GetDatatable("select * from tbdetailKeluar where faktur='" & MySqlHelper.EscapeString(.Cells("faktur").Value.ToString()) & "'").Rows
                    With db
                        If Not dr("id_produk").ToString.Contains("#") Then
                            ' A separate incoming invoice is created for each line item, not one
                            ' for the whole sale.
                            Dim fk As String = .Notis("tbMasuk", "faktur", "MS", 10)
                            .Add()
                            .Items("faktur", fk, False)
                            .Items("tanggal", Format(Today(), "yyyy-MM-dd"), False)
                            .Items("waktu", Format(TimeOfDay(), "HH:mm:ss"), False)
                            .Items("total", dr("harga_pokok") * dr("qty"), False)
                            .Items("bayar", dr("harga_pokok") * dr("qty"), False)
                            .Items("pembayaran", "Tunai", False)
                            ' Supplier fields are copied from the invoice row in the grid, whose
                            ' columns only exist in view 0.
                            .Items("nama_supplier", dgv.CurrentRow.Cells("nama_customer").Value, False)
                            .Items("alamat_supplier", dgv.CurrentRow.Cells("alamat_customer").Value, False)
                            .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                            .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                            .Items("akses", "Hapus Transaksi Keluar", False)
                            .Items("operator", Log.Username, False)
                            query += .Update("tbMasuk")

                            .Add()
                            .Items("faktur", fk, False)
                            .Items("id_produk", dr("id_produk"), False)
                            .Items("nama_produk", dr("nama_produk"), False)
                            .Items("kategori", dr("kategori"), False)
                            .Items("kode_produk", dr("kode_produk"), False)
                            .Items("harga_pokok", dr("harga_pokok"), False)
                            .Items("harga_jual", dr("harga_jual"), False)
                            .Items("qty", dr("qty"), False)
                            .Items("total", dr("harga_pokok") * dr("qty"), False)
                            query += .Update("tbdetailMasuk")

                            .Edit("id_produk='" & MySqlHelper.EscapeString(dr("id_produk").ToString()) & "'")
                            .Items("stok", "stok+" & dr("qty"), True)
                            query += db.Update("tbproduk")
                            query += SetMutasi(fk, dr("id_produk"), "masuk", dr("qty"))
                            ' DataTable.Select searches every row in the table and ignores the
                            ' grid's filter, so it finds all serials of this product on this
                            ' invoice.
                            For Each dr1 As DataRow In dgvSN.DataSource.Select(String.Format("id_produk='{0}' and faktur='{1}'", dr("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                                .Add()
                                .Items("sn", dr1("sn"), False)
                                .Items("id_produk", dr1("id_produk"), False)
                                query += .Update("tbsnproduk")

                                .Add()
                                .Items("sn", dr1("sn"), False)
                                .Items("id_produk", dr1("id_produk"), False)
                                .Items("faktur", fk, False)
                                query += .Update("tbsnmasuk")
                            Next
                        End If
                    End With
                Next
                ' The deletes come last in the script, after every restoring insert.
                query &= "delete from tbKeluar where faktur='" & MySqlHelper.EscapeString(.Cells("faktur").Value.ToString()) & "';"
                query &= "delete from tbsnKeluar where faktur='" & MySqlHelper.EscapeString(.Cells("faktur").Value.ToString()) & "';"
                db.Execute(query, True, True, True)
                tampil()
                dgv.setBaris(idx)
            End With
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cOperator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    ''' <summary>
    ''' F8 cycles the view 0, 1, 2 and back to 0; each change reloads through
    ''' CFilter_SelectedIndexChanged.
    ''' </summary>
    Private Sub frm_KeyDown(sender As Object, e As KeyEventArgs) Handles frm.KeyDown
        Try
            If e.KeyCode = Keys.F8 Then
                If cFilter.SelectedIndex < cFilter.Items.Count - 1 Then
                    cFilter.SelectedIndex += 1
                Else
                    cFilter.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reprints the selected invoice after a prompt; any exception is reported as a missing
    ''' printer.
    ''' </summary>
    Private Sub bPrint_Click(sender As Object, e As EventArgs) Handles bPrint.Click
        Try
            If MsgBox("Cetak Faktur " & dgv.CurrentRow.Cells("faktur").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cetak Ulang Transaksi") = MsgBoxResult.No Then
                Return
            End If
            CetakFakturKeluar(dgv.CurrentRow.Cells("faktur").Value, False, "", False)
        Catch ex As Exception
            MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
        End Try
    End Sub

    Private Sub cCustomer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cCustomer.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub

    ''' <summary>
    ''' Filters the side grid to the serials of the selected invoice, or of the selected line in
    ''' view 1. View 2 already shows serials in the main grid, so nothing is filtered there.
    ''' </summary>
    Sub FILTERSN()
        If cFilter.SelectedIndex = 2 Then
            Exit Sub
        ElseIf dgv.RowCount = 0 Then
            ' With no rows in the main grid, a filter that matches no invoice empties the side
            ' grid.
            dgvSN.Filter("faktur='xxx'")
            Exit Sub
        End If
        Try
            ' Row indexes below zero are skipped; a missing current row throws and is ignored.
            If dgv.CurrentRow.Index < 0 Then Exit Sub
            If cFilter.SelectedIndex = 0 Then
                dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
            Else
                dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
            End If
            ' A filter that leaves no rows raises no RowStateChanged, so the width follows here.
            dgvSN_RowStateChanged(dgvSN, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Widens the side column to 250 only when views 0 or 1 have serials to show; otherwise it is
    ''' 0. ReturBarang reads this width to refuse returning lines that have serials.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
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
