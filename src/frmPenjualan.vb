''' <summary>
''' Shows one day's sales in one of three modes picked by cFilter: index 0 lists invoices from
''' tbpenjualan, 1 lists item lines joined with tbdetailjual, and 2 lists one row per serial number
''' joined with tbsnjual. Every method below branches on that same index, so the three indexes must
''' stay in this order.
''' </summary>
Public Class frmPenjualan
    ''' <summary>
    ''' pending is True only while tampil is rebinding grids and combo boxes, so the
    ''' SelectedIndexChanged handlers that fire meanwhile reach FilterData and leave at once. Each
    ''' DataTable holds the rows of one mode, and hitung sums the one that matches the current mode.
    ''' </summary>
    Private pending As Boolean, dtRingkas As DataTable
    Private dtdetail As DataTable, dtSN As DataTable
    ''' <summary>
    ''' Bound WithEvents to frmMain so that key presses on the main window reach frm_KeyDown; Load
    ''' turns on KeyPreview so the main form sees them before its child controls.
    ''' </summary>
    Private WithEvents frm As Form = frmMain
    Private Sub frmPenjualan_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' Reloads whenever the form is re-enabled, so sales added or changed elsewhere show up
        ' without pressing F5.
        If Enabled Then
            tampil()
        End If
    End Sub

    Private Sub FrmPenjualan_Load(sender As Object, e As EventArgs) Handles Me.Load
        frm.KeyPreview = True
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.Items.Add("Filter SN")
        ' Setting SelectedIndex here raises CFilter_SelectedIndexChanged, which runs the first
        ' tampil; the item order gives indexes 0, 1 and 2 as used everywhere else.
        cFilter.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Reloads the grids for the date in tgl and the mode in cFilter, then rebuilds the operator
    ''' and customer lists, and only after that applies the serial filter, the text filter and the
    ''' totals.
    ''' </summary>
    Public Sub tampil()
        pending = True
        ' The serial grid always gets every serial sold on the chosen day, whatever the mode.
        ' FILTERSN then narrows it to the selected row, and HapusTransaksi reads it through
        ' DataTable.Select. DateValue drops the time part, so only the date is compared.
        dgvSN.DataSource = db.GetDatatable("select tbsnjual.faktur,sn,id_produk from tbsnjual,tbpenjualan where tbsnjual.faktur=tbpenjualan.faktur and tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "'")
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Unbinding first lets the new table bring its own columns instead of mixing them with the
        ' old mode's columns.
        dgv.DataSource = Nothing
        bHapus.Enabled = True
        If cFilter.SelectedIndex = 0 Then
            dtRingkas = db.GetDatatable("select * from tbpenjualan where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' order by tbpenjualan.faktur asc")
            dgv.DataSource = dtRingkas
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            bHapus.Text = "[DEL] Hapus"
            bHapus.Enabled = Leveling.LevelIndex = 0
        ElseIf cFilter.SelectedIndex = 1 Then
            ' One row per invoice line. keterangan comes from the invoice header, and ReturBarang
            ' uses it to recognise rows that are themselves returns.
            dtdetail = db.GetDatatable("select tbpenjualan.faktur,waktu,id_produk,kode_produk, nama_produk,harga_jual,potongan, qty,tbdetailjual.total, nama_customer,operator,keterangan from tbpenjualan,tbdetailjual where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbpenjualan.faktur=tbdetailjual.faktur order by tbpenjualan.faktur asc")
            dgv.DataSource = dtdetail
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
        Else
            ' One row per serial number: qty is the literal '1' and total is worked out per unit
            ' as harga_jual minus potongan. For example, 1,200,000 less 50,000 shows 1,150,000 on
            ' each serial row.
            dtSN = db.GetDatatable("select tbpenjualan.faktur,waktu,tbsnjual.id_produk,kode_produk, nama_produk,sn,harga_jual,potongan,'1' as qty ,(harga_jual-potongan) as 'total' , nama_customer,operator,keterangan from tbpenjualan,tbdetailjual,tbsnjual where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbpenjualan.faktur=tbdetailjual.faktur and tbsnjual.faktur=tbdetailjual.faktur and tbsnjual.id_produk=tbdetailjual.id_produk")
            dgv.DataSource = dtSN
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
            bHapus.Enabled = False
            dgv.Columns("total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight 'Header 'Align Right
            With dgv.Columns("total").DefaultCellStyle 'Colom Align Right
                .Format = "#,##0"
                .Alignment = DataGridViewContentAlignment.MiddleRight
                .Padding = New Padding(0, 0, 15, 0)
            End With

        End If
        ' These run while pending is still True, so resetting their SelectedIndex to 0 does not
        ' filter the grid half-built; FilterData runs once at the end instead.
        refreshoperator()
        refreshcustomer()
        pending = False
        FILTERSN()
        FilterData()
    End Sub
    Public Sub refreshoperator()
        Try
            ' In MySQL a selected string literal with no alias takes the literal as its column
            ' name, which is why DisplayMember is "SEMUA"; that first row is the "show all"
            ' choice. On any error the list is left as it was.
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Public Sub refreshcustomer()
        Try
            ' Lists only customers who bought on the chosen day, led by the "SEMUA" row, in the
            ' same way as refreshoperator.
            cCustomer.DataSource = db.GetDatatable("select 'SEMUA' union select distinct(nama_customer) from tbpenjualan where tanggal='" + ToDate(tgl.Value) + "'")
            cCustomer.DisplayMember = "SEMUA"
            cCustomer.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a filter expression from the search text, operator and customer and hands it to
    ''' dgv.Filter, then always recomputes the totals, even when building or applying the filter
    ''' failed.
    ''' </summary>
    Public Sub FilterData()
        If pending Then
            Exit Sub
        End If
        Try
            Dim op As String, pelanggan As String, filter As String

            op = cOperator.Text
            pelanggan = cCustomer.Text
            ' "SEMUA" becomes like '%%', which keeps every row whose value is not null. Any other
            ' choice becomes an exact match. For example, operator "kasir1" with customer SEMUA
            ' and text "JL0" in invoice mode gives: faktur like '%JL0%' and operator ='kasir1' and
            ' nama_customer  like '%%'.
            If op = "SEMUA" Then
                op = " like '%%'"
            Else
                op = "='" + op.Replace("'", "''") + "'"
            End If
            If pelanggan = "SEMUA" Then
                pelanggan = " like '%%'"
            Else
                pelanggan = "='" + pelanggan.Replace("'", "''") + "'"
            End If
            Dim cari As String = tCari.Text.Replace("'", "''")
            If cFilter.SelectedIndex = 0 Then
                filter = "faktur like '%" & cari & "%' and operator " + op + " and nama_customer " + pelanggan ' giliran cari faktur
            ElseIf cFilter.SelectedIndex = 1 Then
                ' In item mode the text matches either the product name or the product code.
                filter = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%') and operator " + op + " and nama_customer " + pelanggan 'giliran cari prroduk
            Else 'Cari IMEI
                ' In serial mode the text may also match the serial number itself.
                filter = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%' or sn like '%" & cari & "%') and operator " + op + " and nama_customer " + pelanggan
            End If
            dgv.Filter(filter)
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
        ShowFormX(frmTambahJual, frmMain)
    End Sub

    Private Sub frmPenjualan_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            tampil()
        End If
    End Sub
    ''' <summary>
    ''' Adds up the total column over the table's DefaultView and shows the sum, plus the visible
    ''' row count over the loaded row count. For example, "Total Transaksi : 3/10" means 3 of the 10
    ''' loaded rows are visible.
    ''' </summary>
    Public Sub hitung()
        bHapus.Enabled = Log.Level = "SUPERADMIN"
        ' Under On Error Resume Next a failing statement is skipped and the next one runs. A row
        ' whose total cannot be added to tot, such as a null total, is therefore left
        ' out instead of stopping the loop.
        On Error Resume Next
        Dim data As DataTable
        Dim tot As Decimal = 0
        If cFilter.SelectedIndex = 0 Then
            data = dtRingkas
        ElseIf cFilter.SelectedIndex = 1 Then
            data = dtdetail
        Else
            data = dtSN
        End If
        For Each r As DataRowView In data.DefaultView
            tot += r.Item("total")
        Next
        lTotal.Text = "Total Penjualan : " + FormatNumber(tot, 0)
        lInfo.Text = "Total Transaksi : " & data.DefaultView.Count & "/" & data.Rows.Count
    End Sub

    Private Sub dgv_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged

    End Sub

    ''' <summary>
    ''' The delete button does different work in each mode: invoice mode deletes the whole sale,
    ''' item mode records a quantity return, and serial mode returns the single serial on the
    ''' current row. Errors in serial mode are shown in a message.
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
                MsgBox(ex.Message, vbExclamation, "Kesalahan")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Records a return of part or all of the current row's quantity. All the SQL is built as one
    ''' string and sent in a single Execute at the end, so nothing is written if any earlier step
    ''' stops.
    ''' </summary>
    Public Sub ReturBarang(Optional SN As String = "")
        ' Column 1 of tabel is wider than zero only when the selected line has serial rows, as set
        ' in dgvSN_RowStateChanged. A line with serials can therefore only be returned from serial
        ' mode, where an SN is passed in.
        If tabel.ColumnStyles(1).Width <> 0 And SN = "" Then
            MsgBox("Tidak dapat retur barang dengan SN menggunakan metode ini", vbExclamation, "Kesalahan")
            Exit Sub
        End If
        With dgv.CurrentRow
            Dim id As String = .Cells("id_produk").Value, fak As String = .Cells("faktur").Value, kd As String = .Cells("kode_produk").Value, nm As String = .Cells("nama_produk").Value, hp As String = .Cells("harga_jual").Value, pot As String = .Cells("potongan").Value, psn As Integer = .Cells("harga_jual").Value, customer As String = .Cells("nama_customer").Value, qty As String = .Cells("qty").Value, ket As String = .Cells("keterangan").Value
            ' Return invoices get a keterangan that starts with "Retur Transaksi" (see ks below),
            ' and returns of returns are refused.
            If ket.Contains("Retur") Then
                MsgBox("Transaksi retur tidak dapat diretur", vbExclamation, "Peringatan")
                Exit Sub
            ElseIf id.Contains("#Pulsa") Then
                MsgBox("Transaksi pulsa tidak dapat diretur", vbExclamation, "Peringatan")
                Exit Sub
            End If
            Dim row As DataRow = db.GetDatatable("select harga_pokok,kategori,alamat_customer,telp,tanggal,waktu from tbpenjualan,tbdetailjual where tanggal='" & Format(DateValue(tgl.Value), "yyyy-MM-dd") & "' and tbpenjualan.faktur=tbdetailjual.faktur and tbdetailjual.faktur='" & SqlText(fak) & "' and id_produk='" & SqlText(id) & "'").Rows(0), hp_pokok As String = row("harga_pokok"), kategori As String = row("kategori"), alamat As String = row("alamat_customer"), telp As String = row("telp"), ks As String = "Retur Transaksi " & fak & " Produk " & nm & " Tanggal " & row("tanggal") & " Pukul " & row("waktu")
            ' Mencari data transaksi menggunakan faktur, perlu pencocokan tanggal agar id produk tidak dobel
            Dim hitung As DataTable = db.GetDatatable("SELECT -sum(QTY) FROM tbdetailjual,tbpenjualan WHERE keterangan LIKE '%" & SqlText(fak) & "%' AND tbdetailjual.faktur=tbpenjualan.faktur AND id_produk='" & SqlText(id) & "'") 'Hitung Jumlah retur yang pernah dilakukan
            Try
                ' With no earlier returns the sum is NULL, the subtraction throws, and qty keeps
                ' the full sold amount. For example, sold 5 with 2 returned before gives 5 - 2 = 3
                ' still returnable.
                qty -= hitung.Rows(0)(0)
            Catch ex As Exception

            End Try
            If qty = 0 Then
                MsgBox("Barang ini sudah tidak dapat diretur lagi!.", vbExclamation, "Jumlah Retur Melebihi Qty")
                Exit Sub
            End If
            ' Taken before the reloads so that dgv.setBaris can be given it after the grid is
            ' rebound.
            Dim i As Integer = .Index - 1
            ' Read now: under Mono every message box re-enables this page, whose EnabledChanged
            ' reloads the grid and leaves this row without its columns.
            Dim jumlah As String = .Cells("qty").Value
InputQty:
            ' Offers the remaining quantity as the default. Cancel or an empty answer returns an
            ' empty string and ends the return. Non-numeric input, or input above the remaining
            ' amount, loops back to this prompt through the InputQty label.
            Dim tqty As String = InputBox("Masukkan Qty/Jumlah yang diretur!" & vbCr & "Jumlah barang : " & jumlah & vbCr & "Sudah diretur : " & hitung.Rows(0)(0) & vbCr & "Bisa diretur : " & qty, "Retur Penjualan " & nm, qty)
            If tqty = "" Then
                Exit Sub
            End If
            If Not IsNumeric(tqty) OrElse CDbl(tqty) <= 0 Then
                MsgBox("Harap isi qty dengan benar", vbExclamation, "Kesalahan")
                GoTo InputQty
            Else
                If CDbl(tqty) > CDbl(qty) Then
                    MsgBox("Qty tidak boleh lebih dari qty penjualan yang belum diretur!", vbExclamation, "Kesalahan")
                    GoTo InputQty
                End If
            End If

            qty = tqty
            ' hpriil is the refund: (harga_jual - potongan) × qty. lb is the profit being
            ' reversed. For example, price 100,000, discount 5,000 and qty 2 give 190,000; with
            ' harga_pokok 80,000 the profit is 190,000 - 160,000 = 30,000. Both are stored negated
            ' below.
            Dim hpriil As String = (hp - pot) * qty, lb As String = hpriil - hp_pokok * qty
            Dim s As String, tfak As String

            With db ' Retur Pengembalian Barang
                ' tfak is the key shared by the new return header, its detail line and the stock
                ' mutation.
                tfak = .Notis("tbpenjualan", "faktur", "JL", 10)
                .Add()
                .Items("faktur", tfak, False)
                .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                .Items("total", -hpriil, False)
                .Items("bayar", -hpriil, False)
                .Items("pembayaran", "Tunai", False)
                .Items("nama_customer", customer, False)
                .Items("alamat_customer", alamat, False)
                .Items("telp", telp, False)
                .Items("keterangan", ks, False)
                .Items("operator", Log.Username, False)
                ' Update returns SQL text rather than running it. The statements are joined in s
                ' and all run by the Execute below.
                s = .Update("tbpenjualan")

                .Add() 'tbdetailjual
                .Items("faktur", tfak, False)
                .Items("id_produk", id, False)
                .Items("nama_produk", nm, False)
                .Items("kategori", kategori, False)
                .Items("kode_produk", kd, False)
                .Items("harga_pokok", hp_pokok, False)
                .Items("harga_jual", hp, False)
                .Items("qty", -qty, False)
                .Items("potongan", pot, False)
                .Items("total", -hpriil, False)
                .Items("laba", -lb, False)
                .Items("level", psn, False)
                s += .Update("tbdetailjual")

                ' Product ids containing "#" are not stock items, so only ordinary products get
                ' their stock raised by the returned qty and a mutation of -qty recorded against
                ' the return invoice.
                If Not id.Contains("#") Then
                    .Edit("id_produk='" & SqlText(id) & "'")
                    .Items("stok", "stok+" & qty, True)
                    s += db.Update("tbproduk")
                    s += SetMutasi(tfak, id, "penjualan", -qty)
                    ' A serial returned from the serial view goes back among the product's serials.
                    If SN <> "" Then
                        .Add()
                        .Items("sn", SN, False)
                        .Items("id_produk", id, False)
                        s += .Update("tbsnproduk")
                    End If
                ElseIf id.Contains("Pulsa") Then
                    s += String.Format("update tbpulsa set saldo=saldo+{0} where id_pulsa={1};", hp_pokok, GetAngka(id))
                End If

                .Execute(s, True, True, True)
            End With
            ' Reloads before and after the message box so the grid and totals already show the
            ' return while the refund amount is on screen.
            tampil()
            MsgBox("Kembali Rp " + FormatNumber(hpriil, 0), vbInformation, "Retur Penjualan Berhasil")
            tampil()
            dgv.setBaris(i)
        End With

    End Sub
    ''' <summary>
    ''' Deletes the invoice on the current row. Every stock line is booked back in as an
    ''' incoming-goods record with its serials restored, pulsa lines have their balance restored and
    ''' logged, and then the header and serial rows are deleted, all in one Execute.
    ''' </summary>
    Public Sub HapusTransaksi()
        Try
            With dgv.CurrentRow
                Dim i As Integer = .Index - 1
                'Cek QTY
                Dim h As DataTable = db.GetDatatable("SELECT QTY FROM tbdetailjual,tbpenjualan WHERE keterangan LIKE '%" & SqlText(.Cells("faktur").Value) & "%' AND tbdetailjual.faktur=tbpenjualan.faktur")
                If h.Rows.Count > 0 Then
                    MsgBox("Transaksi " & .Cells("faktur").Value & " tidak bisa dihapus sebelum transaksi retur yang berkaitan dengan transaksi ini dihapus", vbExclamation, "Kesalahan")
                    Exit Sub
                End If
                If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", vbQuestion + vbYesNo, "Hapus Penjualan") = vbNo Then
                    Exit Sub
                End If
                ' Under Mono the box re-enables this page, whose EnabledChanged reloads the grid onto
                ' its first row: the sale is selected again for the dgv.CurrentRow reads below.
                dgv.SetBarisX(.Cells("faktur").Value)
                Dim js As String = ""
                Dim j As DataRow, tfak As String, i2 As DataRow
                For Each j In db.GetDatatable("select * from tbdetailjual where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows
                    With db
                        If Not j("id_produk").ToString.Contains("#") Then
                            ' Each ordinary product line gets its own incoming record in tbMasuk,
                            ' valued at harga_pokok × qty. The customer is written into the
                            ' supplier fields, and keterangan names the deleted invoice, its date,
                            ' time and operator.
                            tfak = .Notis("tbMasuk", "faktur", "MS", 10)
                            .Add()
                            .Items("faktur", tfak, False)
                            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                            .Items("total", j("harga_pokok") * j("qty"), False)
                            .Items("bayar", j("harga_pokok") * j("qty"), False)
                            .Items("pembayaran", "Tunai", False)
                            .Items("nama_supplier", dgv.CurrentRow.Cells("nama_customer").Value, False)
                            .Items("alamat_supplier", dgv.CurrentRow.Cells("alamat_customer").Value, False)
                            .Items("telp", dgv.CurrentRow.Cells("telp").Value, False)
                            .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value, False)
                            .Items("akses", "Hapus Transaksi Penjualan", False)
                            .Items("operator", Log.Username, False)
                            js += db.Update("tbMasuk")

                            .Add()
                            .Items("faktur", tfak, False)
                            .Items("id_produk", j("id_produk"), False)
                            .Items("nama_produk", j("nama_produk"), False)
                            .Items("kategori", j("kategori"), False)
                            .Items("kode_produk", j("kode_produk"), False)
                            .Items("harga_pokok", j("harga_pokok"), False)
                            .Items("harga_jual", j("harga_jual"), False)
                            .Items("qty", j("qty"), False)
                            .Items("total", j("harga_pokok") * j("qty"), False)
                            js += .Update("tbdetailMasuk")

                            .Edit("id_produk='" & SqlText(j("id_produk")) & "'")
                            .Items("stok", "stok+" & j("qty"), True)
                            js += db.Update("tbproduk")

                            js += SetMutasi(tfak, j("id_produk"), "masuk", j("qty"))
                            ' Reads the day's unfiltered serial table rather than the grid's
                            ' filtered view, so every serial of this product on this invoice is
                            ' put back into tbsnproduk and logged in tbsnmasuk under the new
                            ' incoming invoice.
                            For Each i2 In dgvSN.DataSource.Select(String.Format("id_produk='{0}' and faktur='{1}'", j("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                                .Add()
                                .Items("sn", i2("sn"), False)
                                .Items("id_produk", i2("id_produk"), False)
                                js += .Update("tbsnproduk")
                                .Add()
                                .Items("sn", i2("sn"), False)
                                .Items("id_produk", i2("id_produk"), False)
                                .Items("faktur", tfak, False)
                                js += .Update("tbsnmasuk")
                            Next
                        Else
                            ' Pulsa lines carry no stock. Their cost harga_pokok is added back to
                            ' the pulsa balance, and a history row records who reversed it and for
                            ' which invoice.
                            If (j("id_produk").ToString.Contains("#Pulsa")) Then
                                js += String.Format("update tbpulsa set saldo=saldo+{0} where id_pulsa={1};", j("harga_pokok"), GetAngka(j("id_produk")))
                                js += String.Format("INSERT INTO tbriwayatpulsa VALUES('',CURDATE(),CURTIME(),{0},'{3}',{1},0,'{2}');", GetAngka(j("id_produk")), j("harga_pokok"), SqlText(Log.Username), SqlText("Hapus " & dgv.CurrentRow.Cells("faktur").Value))
                            End If
                        End If
                    End With
                Next
                js += "delete from tbpenjualan where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                js += "delete from tbsnjual where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                ' Only this call writes anything. An exception earlier in the loop goes to the
                ' Catch below and leaves the database untouched.
                db.Execute(js, True, True, True)
                tampil()
                dgv.setBaris(i)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Escapes the value for use inside a single-quoted MySQL string literal. Convert.ToString
    ''' turns Nothing or DBNull into an empty string first.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    Private Sub cOperator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    Private Sub frm_KeyDown(sender As Object, e As KeyEventArgs) Handles frm.KeyDown
        Try
            ' F8 moves the filter mode through 0, 1 and 2 and then back to 0. Each change raises
            ' SelectedIndexChanged, which reloads through tampil.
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

    Private Sub bPrint_Click(sender As Object, e As EventArgs) Handles bPrint.Click
        If MsgBox("Cetak Faktur " & dgv.CurrentRow.Cells("faktur").Value, vbQuestion + vbYesNo, "Cetak Ulang Transaksi") = vbNo Then
            Exit Sub
        End If
        ' Reprints the invoice of the current row in any mode, because every mode's query includes
        ' faktur.
        CetakFaktur(dgv.CurrentRow.Cells("faktur").Value, False, "", False)
    End Sub

    Private Sub cCustomer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cCustomer.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub
    ''' <summary>
    ''' Narrows the serial grid to the selected invoice, or in item mode to the selected product on
    ''' that invoice. Serial mode is skipped because its rows already show the serial.
    ''' </summary>
    Public Sub FILTERSN()
        If cFilter.SelectedIndex = 2 Then
            Exit Sub
        End If
        If dgv.RowCount = 0 Then
            ' With no rows in the main grid, the filter uses a literal faktur value so that
            ' serials from the previous selection do not stay on screen.
            dgvSN.Filter("faktur='xxx'")
            Exit Sub
        End If
        Try
            If dgv.CurrentRow.Index < 0 Then
                Exit Sub
            End If
            If cFilter.SelectedIndex = 0 Then
                'Saat filter faktur
                dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
            Else
                dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
            End If
            ' Mono raises no RowStateChanged when the filter leaves no row, so the panel is sized here.
            dgvSN_RowStateChanged(dgvSN, Nothing)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the serial panel to 250 pixels when the filtered serial grid has rows outside serial
    ''' mode and collapses it otherwise. ReturBarang reads this width to tell whether the selected
    ''' line has serials.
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

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
