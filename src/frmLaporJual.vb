Imports MySql.Data.MySqlClient

''' <summary>
''' Lists sales for the Tgl1 to Tgl2 range in one of three modes picked by cFilter: index 0 one row
''' per invoice, 1 one row per sold item line, 2 one row per serial number. tampil is the central
''' reload: it fills dgvSN with every serial sold in the range, loads the current mode's table into
''' dgv, then calls refreshoperator, hitung and FILTERSN in that order. The operator combo and the
''' search box narrow dgv through FilterData, and hitung totals only the rows still visible.
''' HapusTransaksi and ReturBarang gather their writes into one string, run it with a single
''' db.Execute, then call tampil again.
''' </summary>
Public Class frmLaporJual
    ''' <summary>
    ''' One table per mode. tampil refreshes only the current mode's table, and hitung reads
    ''' whichever one matches cFilter, so a table is current only just after its mode was loaded.
    ''' </summary>
    Dim dtRingkas, dtdetail, dtSN As DataTable
    ''' <summary>
    ''' Holds frmMain with events attached, so key presses on the main window reach frm_KeyDown.
    ''' That is how F8 works while this form is hosted.
    ''' </summary>
    Private WithEvents frm As Form = frmMain
    ''' <summary>
    ''' Reloads whenever the form is enabled again, so changes made while it was disabled show up.
    ''' </summary>
    Private Sub frmPenjualan_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then tampil()
    End Sub
    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, and the result is escaped for use
    ''' inside single-quoted MySQL literals.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function
    Sub tampil()
        ' Loads all serial numbers for the whole range regardless of mode. FILTERSN later narrows
        ' the view to the selected row, and HapusTransaksi reads this table directly, so it must
        ' be loaded before a delete.
        dgvSN.DataSource = db.GetDatatable("select tbsnjual.faktur,sn,id_produk from tbsnjual,tbpenjualan where tbsnjual.faktur=tbpenjualan.faktur and tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value))
        dgvSN.Columns("faktur").Visible = False
        dgvSN.Columns("id_produk").Visible = False
        dgvSN.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgv.DataSource = Nothing
        ' Re-enabled on every reload.
        Me.bHapus.Enabled = True
        If cFilter.SelectedIndex = 0 Then
            ' Groups the detail lines per invoice. For example, 5 units at cost 10,000 plus 1 at
            ' 50,000 give modal 100,000, while total comes from the invoice header.
            dtRingkas = db.GetDatatable("select tbpenjualan.faktur as 'faktur',tanggal,waktu,sum(harga_pokok * qty) as 'modal', harga_pokok, tbpenjualan.total as 'total',bayar,pembayaran,nama_customer,alamat_customer,telp,keterangan,operator from tbpenjualan,tbdetailjual where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbpenjualan.faktur=tbdetailjual.faktur group by tbpenjualan.faktur")
            dgv.DataSource = dtRingkas
            dgv.Columns("modal").Visible = False
            dgv.Columns("bayar").Visible = False
            dgv.Columns("pembayaran").Visible = False
            bHapus.Text = "[DEL] Hapus"
        ElseIf cFilter.SelectedIndex = 1 Then
            ' One row per detail line, with modal being that line's cost times qty.
            dtdetail = db.GetDatatable("select tbpenjualan.faktur,tanggal,waktu,id_produk,kode_produk,(harga_pokok * qty) as 'modal', nama_produk,harga_pokok,harga_jual,potongan, qty,tbdetailjual.total, nama_customer,operator from tbpenjualan,tbdetailjual where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbpenjualan.faktur=tbdetailjual.faktur")
            dgv.DataSource = dtdetail
            dgv.Columns("modal").Visible = False
            dgv.Columns("id_produk").Visible = False
            bHapus.Text = "[DEL] Retur"
        Else
            ' Joins serials to detail lines on both faktur and id_produk, so each serial becomes
            ' its own row. qty is fixed at '1' and total is per unit: a price of 1,500,000 with a
            ' 50,000 discount gives 1,450,000. modal is the unit cost, so hitung sums per unit.
            dtSN = db.GetDatatable("select tbpenjualan.faktur,tanggal,waktu,tbsnjual.id_produk,kode_produk, nama_produk,sn,harga_pokok  as 'modal',harga_jual,potongan,'1' as qty ,(harga_jual-potongan) as 'total' , nama_customer,operator from tbpenjualan,tbdetailjual,tbsnjual where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbpenjualan.faktur=tbdetailjual.faktur and tbsnjual.faktur=tbdetailjual.faktur and tbsnjual.id_produk=tbdetailjual.id_produk")
            dgv.DataSource = dtSN
            dgv.Columns("id_produk").Visible = False
            dgv.Columns("modal").Visible = False
            bHapus.Text = "[DEL] Retur"
            dgv.Columns("total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            With dgv.Columns("total").DefaultCellStyle
                .Format = "#,##0"
                .Alignment = DataGridViewContentAlignment.MiddleRight
                .Padding = New Padding(0, 0, 15, 0)
            End With
        End If
        ' Resetting the operator list can fire cOperator_SelectedIndexChanged, which reapplies the
        ' search filter before hitung reads the filtered view.
        refreshoperator()
        hitung()
        FILTERSN()
    End Sub
    ''' <summary>
    ''' Mode 0 deletes the whole invoice, mode 1 returns an item line, and mode 2 returns the
    ''' selected row's serial. Any error in mode 2 is shown in a message.
    ''' </summary>
    Private Sub bHapus_Click(sender As System.Object, e As System.EventArgs) Handles bHapus.Click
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
    ''' Records a return as a new sales invoice with a negative total and qty, and puts the stock
    ''' back. A nonzero width in the second column means dgvSN is showing serials for the selected
    ''' row (see dgvSN_RowStateChanged). Without an SN argument, such items are refused, so
    ''' serial-tracked goods can only be returned from SN mode.
    ''' </summary>
    Sub ReturBarang(Optional SN As String = "")
        If tabel.ColumnStyles.Item(1).Width <> 0 And SN = "" Then
            MsgBox("Tidak dapat retur barang dengan SN menggunakan metode ini", vbExclamation, "Kesalahan")
            Exit Sub
        End If
        With dgv
            ' The row just above the current one is restored with setBaris after the reload.
            Dim idx As Integer = .CurrentRow.Index - 1
            With .CurrentRow
                Dim id_produk As String = .Cells("id_produk").Value
                Dim faktur As String = .Cells("faktur").Value
                Dim kode_produk As String = .Cells("kode_produk").Value
                Dim nama_produk As String = .Cells("nama_produk").Value
                Dim harga_jual As String = .Cells("harga_jual").Value
                Dim potongan As String = .Cells("potongan").Value
                Dim nama_customer As String = .Cells("nama_customer").Value
                ' In SN mode this cell is always '1', so at most one unit can be returned per
                ' serial.
                Dim qty As String = .Cells("qty").Value
                ' Fetches the cost, category and customer details the grid lacks, taking the first
                ' line that matches this invoice and product.
                With db.GetDatatable("select harga_pokok,kategori,alamat_customer,telp,tanggal,waktu from tbpenjualan,tbdetailjual where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbpenjualan.faktur=tbdetailjual.faktur and tbdetailjual.faktur='" & SqlText(faktur) & "' and id_produk='" & SqlText(id_produk) & "'").Rows(0)
                    Dim harga_pokok As String = .Item("harga_pokok")
                    Dim kategori As String = .Item("kategori")
                    Dim alamat_customer As String = .Item("alamat_customer")
                    Dim telp As String = .Item("telp")
                    Dim keterangan As String = "Retur Transaksi " & faktur & " Produk " & nama_produk & " Tanggal " & .Item("tanggal") & " Pukul " & .Item("waktu")
                    Dim qty1 As String
                    ' Repeats until the input is valid. An empty answer (Cancel) leaves without
                    ' writing anything, and non-numeric text asks again. If 3 units were sold,
                    ' entering 5 is refused and 2 is accepted.
                    Do
                        qty1 = InputBox("Masukkan Qty/Jumlah yang diretur!", "Retur Penjualan " & nama_produk, qty)
                        If qty1 = "" Then Exit Sub
                        If Not IsNumeric(qty1) Then
                            MsgBox("Harap isi qty dengan benar", vbExclamation, "Kesalahan")
                        ElseIf Val(qty1) <= 0 Then
                            MsgBox("Harap isi qty dengan benar", vbExclamation, "Kesalahan")
                        ElseIf Val(qty1) > Val(qty) Then
                            MsgBox("Qty tidak boleh lebih dari qty penjualan!", vbExclamation, "Kesalahan")
                        Else
                            Exit Do
                        End If
                    Loop
                    qty = qty1
                    ' Strings are converted implicitly. With harga_jual 100,000, potongan 5,000
                    ' and qty 2, total is 190,000, and with harga_pokok 80,000, laba is 190,000 -
                    ' 160,000 = 30,000.
                    Dim total As String = (harga_jual - potongan) * qty
                    Dim laba As String = total - harga_pokok * qty
                    With db
                        ' f numbers both the header and the detail row, which links them.
                        Dim f As String = .Notis("tbpenjualan", "faktur", "JL", 10)
                        .Add()
                        .Items("faktur", f)
                        .Items("tanggal", Format(Today, "yyyy-MM-dd"))
                        .Items("waktu", Format(TimeOfDay, "HH:mm:ss"))
                        ' The negative amounts make the return offset earlier sales: invoice-mode
                        ' totals in hitung would add -190,000 for the example above.
                        .Items("total", -total)
                        .Items("bayar", -total)
                        .Items("pembayaran", "Tunai")
                        .Items("nama_customer", nama_customer)
                        .Items("alamat_customer", alamat_customer)
                        .Items("telp", telp)
                        .Items("keterangan", keterangan)
                        .Items("operator", Log.Username)
                        Dim cek As String = .Update("tbpenjualan")
                        .Add()
                        .Items("faktur", f)
                        .Items("id_produk", id_produk)
                        .Items("nama_produk", nama_produk)
                        .Items("kategori", kategori)
                        .Items("kode_produk", kode_produk)
                        .Items("harga_pokok", harga_pokok)
                        .Items("harga_jual", harga_jual)
                        .Items("qty", -qty)
                        .Items("potongan", potongan)
                        .Items("total", -total)
                        .Items("laba", -laba)
                        cek &= .Update("tbdetailjual")
                        ' Products whose id contains '#' skip the stock and mutation updates.
                        ' HapusTransaksi applies the same rule.
                        If Not id_produk.Contains("#") Then
                            .Edit("id_produk='" & SqlText(id_produk) & "'")
                            ' Passes the expression text, e.g. 'stok+2', so the returned quantity
                            ' is added to the stock already stored.
                            .Items("stok", "stok+" & qty, True)
                            cek &= db.Update("tbproduk")
                            '==MUTASI==
                            cek &= SetMutasi(f, id_produk, "penjualan", -qty)
                            If SN <> "" Then
                                .Add()
                                .Items("sn", SN)
                                .Items("id_produk", id_produk)
                                cek &= .Update("tbsnproduk")
                            End If
                        End If
                        ' The header, the detail row, and any stock and mutation writes all go
                        ' through this one Execute call.
                        .Execute(cek, True, True, True)
                        tampil()

                        MsgBox("Kembali Rp " & FormatNumber(total, 0), vbInformation, "Retur Penjualan Berhasil")
                    End With
                    tampil()
                    hitung()
                End With
            End With
            .setBaris(idx)
        End With

    End Sub
    ''' <summary>
    ''' After confirmation, each stock-tracked detail line of the invoice becomes a goods-in entry
    ''' valued at cost, adds its qty back to stock, logs a mutation and re-registers its serials.
    ''' The invoice header and its serial rows are deleted last.
    ''' </summary>
    Sub HapusTransaksi()
        With dgv
            Dim idx As Integer = .CurrentRow.Index - 1
            With .CurrentRow
                If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", vbQuestion Or vbYesNo, "Hapus Penjualan") = vbNo Then Exit Sub
                Dim cek As String = ""
                ' Reads the invoice's lines from the database, not from the grid, so lines hidden
                ' by the current filter are included.
                For Each r As DataRow In db.GetDatatable("select * from tbdetailjual where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows
                    With db
                        If Not r.Item("id_produk").ToString.Contains("#") Then
                            ' A new goods-in number is made per line, so an invoice with three
                            ' tracked lines produces three tbMasuk entries.
                            Dim f As String = .Notis("tbMasuk", "faktur", "MS", 10)
                            .Add()
                            .Items("faktur", f)
                            .Items("tanggal", Format(Today, "yyyy-MM-dd"))
                            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"))
                            ' Valued at cost, not sale price: 2 units at cost 80,000 give 160,000.
                            .Items("total", r.Item("harga_pokok") * r.Item("qty"))
                            .Items("bayar", r.Item("harga_pokok") * r.Item("qty"))
                            .Items("pembayaran", "Tunai")
                            ' The customer of the deleted sale is stored in the supplier fields.
                            .Items("nama_supplier", dgv.CurrentRow.Cells("nama_customer").Value)
                            .Items("alamat_supplier", dgv.CurrentRow.Cells("alamat_customer").Value)
                            .Items("telp", dgv.CurrentRow.Cells("telp").Value)
                            .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value)
                            .Items("akses", "Hapus Transaksi Penjualan")
                            .Items("operator", Log.Username)
                            cek &= .Update("tbMasuk")

                            .Add()
                            .Items("faktur", f)
                            .Items("id_produk", r.Item("id_produk"))
                            .Items("nama_produk", r.Item("nama_produk"))
                            .Items("kategori", r.Item("kategori"))
                            .Items("kode_produk", r.Item("kode_produk"))
                            .Items("harga_pokok", r.Item("harga_pokok"))
                            .Items("harga_jual", r.Item("harga_jual"))
                            .Items("qty", r.Item("qty"))
                            .Items("total", r.Item("harga_pokok") * r.Item("qty"))
                            cek &= .Update("tbdetailMasuk")

                            .Edit("id_produk='" & SqlText(r.Item("id_produk")) & "'")
                            .Items("stok", "stok+" & r.Item("qty"), True)
                            cek &= db.Update("tbproduk")
                            '==MUTASI==
                            cek &= SetMutasi(f, r.Item("id_produk"), "masuk", r.Item("qty"))

                            ' DataTable.Select ignores the grid's view filter, so this finds every
                            ' serial of this product on this invoice within the loaded range.
                            For Each sn As DataRow In dgvSN.DataSource.Select(String.Format("id_produk='{0}' and faktur='{1}'", r.Item("id_produk"), dgv.CurrentRow.Cells("faktur").Value))
                                .Add()
                                .Items("sn", sn.Item("sn"))
                                .Items("id_produk", sn.Item("id_produk"))
                                cek &= .Update("tbsnproduk")

                                .Add()
                                .Items("sn", sn.Item("sn"))
                                .Items("id_produk", sn.Item("id_produk"))
                                .Items("faktur", f)
                                cek &= .Update("tbsnmasuk")
                            Next
                        End If
                    End With
                Next
                ' The deletes are appended after all the inserts, so everything runs in one
                ' Execute call.
                cek = cek & "delete from tbpenjualan where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                cek = cek & "delete from tbsnjual where faktur='" & SqlText(.Cells("faktur").Value) & "';"
                db.Execute(cek, True, True, True)
                tampil()
                hitung()
            End With
            .setBaris(idx)
        End With
    End Sub
    Private Sub cOperator_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub CFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub
    ''' <summary>
    ''' The first SELECT of the union names the column 'SEMUA', so that name works as DisplayMember
    ''' for every row, and index 0 means all operators. Errors are swallowed.
    ''' </summary>
    Sub refreshoperator()
        Try
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 'SEMUA' becomes like '%%', which matches any non-null operator; any other choice becomes an
    ''' equality test. Mode 0 searches the invoice number, mode 1 the name or code, and mode 2 adds
    ''' the serial. For text A5 in mode 1, the filter starts with (nama_produk like '%A5%' or
    ''' kode_produk like '%A5%').
    ''' </summary>
    Sub FilterData()
        Dim o As String = cOperator.Text
        If o = "SEMUA" Then
            o = " like '%%'"
        Else
            o = "='" & o.Replace("'", "''") & "'"
        End If
        Dim cari As String = tCari.Text.Replace("'", "''")

        Dim f As String
        If cFilter.SelectedIndex = 0 Then
            f = "faktur like '%" & cari & "%' and operator " & o
        Else
            If cFilter.SelectedIndex = 1 Then
                f = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%') and operator " & o
            Else
                f = "(nama_produk like '%" & cari & "%' or kode_produk like '%" & cari & "%' or sn like '%" & cari & "%') and operator " & o
            End If


        End If
        dgv.Filter(f)
        hitung()

    End Sub
    Private Sub TCari_TextChanged(sender As System.Object, e As System.EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub
    ''' <summary>
    ''' Sums total and modal over DefaultView, so only the filtered rows count. Totals of 500,000
    ''' with modal 420,000 give laba 80,000. lInfo shows visible rows over all loaded rows.
    ''' </summary>
    Sub hitung()
        Dim dt As DataTable
        If cFilter.SelectedIndex = 0 Then
            dt = dtRingkas
        ElseIf cFilter.SelectedIndex = 1 Then
            dt = dtdetail
        Else
            dt = dtSN
        End If
        Dim pokok As Decimal
        Dim jumlah As Decimal
        For Each dr As DataRowView In dt.DefaultView
            jumlah += dr("total")
            pokok += dr("modal")
        Next
        tTotal.Text = FormatNumber(jumlah, 0)
        tHPP.Text = FormatNumber(pokok, 0)
        tLaba.Text = FormatNumber(jumlah - pokok, 0)
        lInfo.Text = "Total Transaksi : " & dt.DefaultView.Count & "/" & dt.Rows.Count
    End Sub


    ''' <summary>
    ''' The order of these items fixes indexes 0, 1 and 2, which are tested throughout. Setting
    ''' index 0 fires CFilter_SelectedIndexChanged, which runs the first load.
    ''' </summary>
    Private Sub frmLaporJual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        cFilter.Items.Add("Filter SN")
        cFilter.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Each time the form is shown, the range resets to today only and the data reloads.
    ''' </summary>
    Private Sub frmLaporJual_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Tgl1.Value = Today
            Tgl2.Value = Today
            tampil()
            SelectMenu(frmLaporan.mnJual)
        End If
    End Sub

    ''' <summary>
    ''' F8 switches only between invoice and item modes; from SN mode it returns to invoice mode. SN
    ''' mode is reachable only through the combo.
    ''' </summary>
    Private Sub frm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles frm.KeyDown
        If Not Me.Visible Then Exit Sub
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
        ' The print form opens with the same date range as this screen.
        frmCetakPenjualan.Tgl1.Value = Tgl1.Value
        frmCetakPenjualan.Tgl2.Value = Tgl2.Value
        ShowFormX(frmCetakPenjualan, frmMain)
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgv.SelectionChanged
        FILTERSN()
    End Sub
    ''' <summary>
    ''' In SN mode the serials panel is not narrowed. If dgv is empty, filtering on faktur 'xxx' is
    ''' meant to hide every serial. Otherwise it shows the selected invoice's serials (mode 0) or
    ''' those of the selected product on that invoice (mode 1), always leaving out '-'. Errors such
    ''' as having no current row are swallowed.
    ''' </summary>
    Sub FILTERSN()
        If cFilter.SelectedIndex = 2 Then
            Exit Sub
        End If
        If dgv.RowCount = 0 Then
            dgvSN.Filter("faktur='xxx'")
            Exit Sub
        End If
        Try
            If dgv.CurrentRow.Index < 0 Then Exit Sub
            If cFilter.SelectedIndex = 0 Then
                dgvSN.Filter("faktur='" & dgv.CurrentRow.Cells("faktur").Value & "' and sn<>'-'")
            Else
                dgvSN.Filter("id_produk='" & dgv.CurrentRow.Cells("ID_PRODUK").Value & "' and sn<>'-' AND faktur='" & dgv.CurrentRow.Cells("faktur").Value & "'")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the serial panel at 250 pixels in modes 0 and 1 whenever it has rows, and keeps it
    ''' closed in SN mode. ReturBarang checks this width.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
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

    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
