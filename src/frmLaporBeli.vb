Imports Aplikasi_Kasir_Grosir_Konter_HP.mdlMain
Public Class frmLaporBeli
    Dim dtRingkas As DataTable
    Dim dtdetail As DataTable
    ''' <summary>
    ''' Holds the main form so that its KeyDown events reach frm_KeyDown; keys pressed while this
    ''' screen is shown inside the main form are handled there.
    ''' </summary>
    Private WithEvents frm As Form = frmMain
    ''' <summary>
    ''' Both tables are reloaded on every call, whichever mode is showing, so that hitung,
    ''' ReturBarang and HapusTransaksi always read the current date range. The DataSource is cleared
    ''' first so the grid rebuilds its columns for the other table before any column is hidden by
    ''' name.
    ''' </summary>
    Sub tampil()
        dgv.DataSource = Nothing
        dtRingkas = db.GetDatatable("select * from tbPembelian where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & "")
        dtdetail = db.GetDatatable("select tbPembelian.faktur,waktu,id_produk,kode_produk, nama_produk,harga_pokok,harga_jual,potongan, qty,tbdetailBeli.total, nama_supplier,operator from tbPembelian,tbdetailBeli where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbPembelian.faktur=tbdetailBeli.faktur")
        ' Index 0 is the invoice view and index 1 is the item-line view. tampil, FilterData and
        ' hitung all branch on this same index.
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

        ' refreshoperator moves the operator list back to its first entry. That index change runs
        ' FilterData, so the search text is applied to the fresh data before hitung sums it.
        refreshoperator()
        hitung()
    End Sub
    Private Sub bHapus_Click(sender As System.Object, e As System.EventArgs) Handles bHapus.Click


    End Sub
    ''' <summary>
    ''' Escapes a value for a quoted SQL literal by doubling backslashes and single quotes, so a'b\c
    ''' becomes a''b\\c. Nothing and DBNull both become an empty string through Convert.ToString.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Reads cells named id_produk, kode_produk and qty that only the item-line table has, so it
    ''' needs index 1 in cFilter. The header, detail and stock statements are collected as text and
    ''' sent to the database in one Execute.
    ''' </summary>
    Sub ReturBarang()
        With dgv.CurrentRow
            Dim id As String = .Cells("id_produk").Value
            Dim faktur As String = .Cells("faktur").Value
            Dim kodebarang As String = .Cells("kode_produk").Value
            Dim barang As String = .Cells("nama_produk").Value
            Dim hargajual As String = .Cells("harga_jual").Value
            Dim diskon As String = .Cells("potongan").Value
            Dim supplier As String = .Cells("nama_supplier").Value

            Dim qty As String = .Cells("qty").Value
            ' Takes the first line of the same invoice and product within the shown date range. If
            ' no line matches, Rows(0) throws.
            Dim rs As DataRow = db.GetDatatable("select harga_pokok,kategori,alamat_supplier,telp,tanggal,waktu from tbPembelian,tbdetailBeli where tanggal between " & BetweenDate(Tgl1.Value, Tgl2.Value) & " and tbPembelian.faktur=tbdetailBeli.faktur and tbdetailBeli.faktur='" & SqlText(faktur) & "' and id_produk='" & SqlText(id) & "'").Rows(0)
            Dim hargapokok As String = rs.Item("harga_pokok")
            Dim kategori As String = rs.Item("kategori")
            Dim alamatsupplier As String = rs.Item("alamat_supplier")
            Dim telpsupp As String = rs.Item("telp")
            Dim ket As String = "Retur Transaksi " & faktur & " Produk " & barang & " Tanggal " & rs.Item("tanggal") & " Pukul " & rs.Item("waktu")
            ' The row above the selection is handed to setBaris after the reload.
            Dim i As Integer = dgv.CurrentRow.Index - 1


            Dim err As String
            ' InputBox returns an empty string on Cancel or a blank entry, which leaves without
            ' writing anything. A non-numeric entry asks again, and so does a quantity above the
            ' purchased one. For example, with 5 bought, 7 is rejected and 3 is accepted and
            ' replaces qty.
            Do
                err = InputBox("Masukkan Qty/Jumlah yang diretur!", "Retur Pembelian " & barang, qty)
                If err = "" Then
                    Exit Sub
                ElseIf Not IsNumeric(err) Then
                    MsgBox("Harap isi qty dengan benar", MsgBoxStyle.Exclamation, "Kesalahan")
                    Continue Do
                Else

                    If Val(err) > Val(qty) Then
                        MsgBox("Qty tidak boleh lebih dari qty Pembelian!", MsgBoxStyle.Exclamation, "Kesalahan")
                        Continue Do
                    Else
                        qty = err
                        Exit Do
                    End If
                End If


            Loop
            ' For example, harga_jual 100000, potongan 5000 and qty 2 give a Total of 190000. With
            ' harga_pokok 80000, laba is 190000 - 160000 = 30000. The rows then store total
            ' -190000, qty -2 and laba -30000, so the return lowers the sums that hitung shows.
            Dim Total As String = (hargajual - diskon) * qty
            Dim laba As String = Total - (hargapokok * qty)
            Dim query As String
            With db
                ' The result is used as the faktur of both the new header and its detail line,
                ' which ties the two together.
                Dim nfaktur As String = .Notis("tbPembelian", "faktur", "JL", 10)
                With db
                    .Add()
                    .Items("faktur", nfaktur)
                    .Items("tanggal", Format(Today, "yyyy-MM-dd"))
                    .Items("waktu", Format(TimeOfDay, "HH:mm:ss"))
                    .Items("total", -Total)
                    .Items("bayar", -Total)
                    .Items("pembayaran", "Tunai")
                    .Items("nama_supplier", supplier)
                    .Items("alamat_supplier", alamatsupplier)
                    .Items("telp", telpsupp)
                    .Items("keterangan", ket)
                    .Items("operator", Log.Username)
                    ' Update returns statement text rather than running it, so query collects each
                    ' statement in order.
                    query = .Update("tbPembelian")
                End With
                With db
                    .Add()
                    .Items("faktur", nfaktur)
                    .Items("id_produk", id)
                    .Items("nama_produk", barang)
                    .Items("kategori", kategori)
                    .Items("kode_produk", kodebarang)
                    .Items("harga_pokok", hargapokok)
                    .Items("harga_jual", hargajual)
                    .Items("qty", -qty)
                    .Items("potongan", diskon)
                    .Items("total", -Total)
                    .Items("laba", -laba)
                    query = query & .Update("tbdetailBeli")
                End With
                ' The stock row is changed only for ids without #. The value is built as text, for
                ' example "stok-2" for a qty of 2.
                If Not id.Contains("#") Then
                    db.Edit("id_produk='" & SqlText(id) & "'")
                    db.Items("stok", "stok-" & qty, True)
                    query = query & db.Update("tbproduk")
                End If
                .Execute(query)
                tampil()
                MsgBox("Kembali Rp " & FormatNumber(Total, 0), MsgBoxStyle.Information, "Retur Pembelian Berhasil")
            End With
            tampil()
            hitung()

            dgv.setBaris(i)

        End With

    End Sub
    ''' <summary>
    ''' Reads alamat_supplier, telp, tanggal, waktu and operator from the selected row, columns only
    ''' the invoice table has, so it needs index 0 in cFilter.
    ''' </summary>
    Sub HapusTransaksi()
        With dgv.CurrentRow

            Dim i As Integer = dgv.CurrentRow.Index - 1


            If MsgBox("Hapus Transaksi " & .Cells("faktur").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Pembelian") = MsgBoxResult.No Then Exit Sub
            Dim notisbrgkeluar As String = ""
            ' Each detail line of the invoice gets its own tbkeluar header and tbdetailkeluar line
            ' under a faktur from Notis. Each line also gets a stock statement and SetMutasi text,
            ' all appended to one string.
            For Each rs As DataRow In db.GetDatatable("select * from tbdetailbeli where faktur='" & SqlText(.Cells("faktur").Value) & "'").Rows
                With db
                    Dim nfaktur = .Notis("tbkeluar", "faktur", "KL", 10)
                    .Add()
                    .Items("faktur", nfaktur)
                    .Items("tanggal", Format(Today, "yyyy-MM-dd"))
                    .Items("waktu", Format(TimeOfDay, "HH:mm:ss"))
                    ' The header total is harga_jual × qty, for example 50000 × 3 = 150000. It
                    ' does not use harga_pokok or potongan.
                    .Items("total", rs("harga_jual") * rs("qty"))
                    .Items("bayar", rs("harga_jual") * rs("qty"))
                    .Items("pembayaran", "Tunai")
                    .Items("nama_customer", dgv.CurrentRow.Cells("nama_supplier").Value)
                    .Items("alamat_customer", dgv.CurrentRow.Cells("alamat_supplier").Value)
                    .Items("telp", dgv.CurrentRow.Cells("telp").Value)
                    .Items("keterangan", "Hapus Transaksi " & dgv.CurrentRow.Cells("faktur").Value & " " & dgv.CurrentRow.Cells("tanggal").Value & " " & dgv.CurrentRow.Cells("waktu").Value & " " & dgv.CurrentRow.Cells("operator").Value)
                    .Items("akses", "Hapus Transaksi Pembelian")
                    .Items("operator", Log.Username)
                    notisbrgkeluar = notisbrgkeluar + .Update("tbkeluar")

                    'detail
                    .Add()
                    .Items("faktur", nfaktur)
                    .Items("id_produk", rs("id_produk"))
                    .Items("nama_produk", rs("nama_produk"))
                    .Items("kategori", rs("kategori"))
                    .Items("kode_produk", rs("kode_produk"))
                    .Items("harga_pokok", rs("harga_pokok"))
                    .Items("harga_jual", rs("harga_jual"))
                    .Items("qty", rs("qty"))
                    .Items("total", rs("harga_jual") * rs("qty"))

                    notisbrgkeluar = notisbrgkeluar + .Update("tbdetailkeluar")
                    .Edit("id_produk='" & SqlText(rs("id_produk")) & "'")
                    .Items("stok", "stok-" & rs("qty"), True)
                    notisbrgkeluar += db.Update("tbproduk")
                    notisbrgkeluar += SetMutasi(nfaktur, rs("id_produk"), "keluar", rs("qty"))
                End With
            Next
            ' The delete is appended last, and the whole string goes to the database in a single
            ' Execute call.
            notisbrgkeluar = notisbrgkeluar & "delete from tbpembelian where faktur='" & SqlText(.Cells("faktur").Value) & "';"
            db.Execute(notisbrgkeluar, True)
            tampil()
            hitung()
            dgv.setBaris(i)
        End With
    End Sub


    Private Sub cOperator_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cOperator.SelectedIndexChanged
        FilterData()
    End Sub

    Private Sub CFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        tampil()
    End Sub
    Sub refreshoperator()
        Try
            ' The literal in the first select names the result column SEMUA, which is why
            ' DisplayMember is SEMUA. UNION drops duplicate usernames, and FilterData treats SEMUA
            ' as no operator condition.
            cOperator.DataSource = db.GetDatatable("select 'SEMUA' union select username from tbadmin")
            cOperator.DisplayMember = "SEMUA"
            cOperator.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds a row filter from tCari and cOperator and passes it to dgv.Filter. The invoice view
    ''' matches faktur only, and the item view matches nama_produk or faktur. Any exception is
    ''' swallowed, so the screen shows no message.
    ''' </summary>
    Sub FilterData()
        Try
            Dim pencarian As String
            Dim cari As String = tCari.Text.Replace("'", "''")
            If cFilter.SelectedIndex = 0 Then
                If cOperator.Text = "SEMUA" Then
                    pencarian = "faktur like '%" & cari & "%'"
                Else
                    pencarian = "faktur like '%" & cari & "%' and operator='" & cOperator.Text & "'"
                End If
            Else
                If cOperator.Text = "SEMUA" Then
                    pencarian = "nama_produk like '%" & cari & "%' or faktur like '%" & cari & "%'"
                Else
                    ' The parentheses make the operator condition apply to both matches. Without
                    ' them AND binds first, and a faktur match from any operator would pass.
                    pencarian = "(nama_produk like '%" & cari & "%' or faktur like '%" & cari & "%')  and operator='" & cOperator.Text & "'"
                End If
            End If

            dgv.Filter(pencarian)
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TCari_TextChanged(sender As System.Object, e As System.EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    ''' <summary>
    ''' Sums total over DefaultView, so only rows passing the current filter count. lInfo shows
    ''' visible rows out of all rows, for example 3/10.
    ''' </summary>
    Sub hitung()
        Dim dt As DataTable
        Dim total As Decimal = 0
        If cFilter.SelectedIndex = 0 Then
            dt = dtRingkas
        Else
            dt = dtdetail
        End If
        For Each rs As DataRowView In dt.DefaultView
            total += rs("total")
        Next
        lTotal.Text = "Total Pembelian : " & FormatNumber(total, 0)
        lInfo.Text = "Total Transaksi : " & dt.DefaultView.Count & "/" & dt.Rows.Count

    End Sub

    Private Sub frmLaporBeli_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cFilter.Items.Add("Filter Faktur")
        cFilter.Items.Add("Filter Barang")
        ' Setting the index raises CFilter_SelectedIndexChanged, so the first load already runs
        ' tampil.
        cFilter.SelectedIndex = 0
    End Sub

    Private Sub frmLaporBeli_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Each time the screen is shown, both dates reset to today and the data reloads.
        If Me.Visible Then
            Tgl1.Value = Today
            Tgl2.Value = Today
            tampil()
            SelectMenu(frmLaporan.mnBeli)
        End If
    End Sub

    Private Sub frm_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles frm.KeyDown
        ' The check matters because the handler hangs on the main form. F8 flips cFilter, and its
        ' change event runs tampil.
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


    Private Sub bRefresh_Click(sender As System.Object, e As System.EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    Private Sub bPrint_Click(sender As System.Object, e As System.EventArgs) Handles bPrint.Click
        ' The dates are copied before the print form is shown, so it starts with the same range.
        frmCetakPembelian.Tgl1.Value = Tgl1.Value
        frmCetakPembelian.Tgl2.Value = Tgl2.Value
        ShowFormX(frmCetakPembelian, frmMain)
    End Sub
End Class
