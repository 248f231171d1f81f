Imports MySql.Data.MySqlClient

''' <summary>
''' Edits one product row passed in through EDIT. It keeps two snapshots of the product's serial
''' numbers, builds every change into one SQL string, and sends it to the server in a single Execute
''' call on save. The flags tambah and hapus stop additions and deletions of serial numbers from
''' being mixed in one session.
''' </summary>
Public Class frmEditProduk
    ''' <summary>
    ''' Holds the product's real serial numbers, without the '-' rows, and is bound to DGVSN.
    ''' BSN_Click adds rows to it, and the Delete key in the grid removes rows from it.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Holds every tbsnproduk row for the product as it was when EDIT ran, '-' rows included.
    ''' Nothing changes it afterwards, so BSimpan_Click compares it with the grid to find which
    ''' serial numbers were removed or added.
    ''' </summary>
    Dim dt2 As New DataTable
    Private Sub BBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be called before the form is used. It reads the product id from cell 0 and the other
    ''' values by column name. It stores the original stock in tStok.Tag and the original code in
    ''' tKode.Tag, and BSimpan_Click uses both later.
    ''' </summary>
    Sub EDIT(ByVal dr As DataGridViewRow)
        'minta SN produk
        Try
            ' Frees the tables from an earlier call when the form is reused; any error here is
            ' ignored.
            dt.Dispose()
            dt2.Dispose()
        Catch ex As Exception

        End Try
        ' '-' rows are the placeholders written for products without serial numbers (see the save
        ' code), so they are left out of the grid.
        dt = db.GetDatatable("select sn from tbsnproduk where id_produk='" & MySqlHelper.EscapeString(Convert.ToString(dr.Cells(0).Value)) & "' AND sn<>'-'")
        dt2 = db.GetDatatable("select sn from tbsnproduk where id_produk='" & MySqlHelper.EscapeString(Convert.ToString(dr.Cells(0).Value)) & "'")
        DGVSN.DataSource = dt

        ' Setting this raises CSN_CheckedChanged, which may overwrite tStok with the row count of
        ' dt. The stock value loaded further down runs after this and takes its place.
        cSN.Checked = dr.Cells("csn").Value
        ' The combo lists are reloaded before their Text is assigned, so each stored name can
        ' match an item in the new list.
        refreshsupplier()
        refreshkategori()
        refreshvendor()

        tNama.Text = dr.Cells("nama_produk").Value
        cSupplier.Text = dr.Cells("nama_supplier").Value
        cKategori.Text = dr.Cells("kategori").Value
        cVendor.Text = dr.Cells("vendor").Value
        tPokok.Text = dr.Cells("harga_pokok").Value
        tJual.Text = dr.Cells("harga_jual").Value

        tGrosir1.Text = dr.Cells("harga_grosir_1").Value
        tGrosir2.Text = dr.Cells("harga_grosir_2").Value
        tQty1.Text = dr.Cells("qty_grosir_1").Value
        tQty2.Text = dr.Cells("qty_grosir_2").Value

        tStok.Text = dr.Cells("stok").Value
        ' This original stock is the baseline for the goods-in or goods-out entry made on save.
        tStok.Tag = dr.Cells("stok").Value
        tKode.Text = dr.Cells("kode_produk").Value
        ' The original code is passed to CheckID together with the current code in BSimpan_Click.
        tKode.Tag = dr.Cells("kode_produk").Value
        ' The product id travels in the form's Tag. BSimpan_Click and segarkan read it from there.
        Me.Tag = dr.Cells("id_produk").Value

        tKode.Focus()
    End Sub

    Sub refreshsupplier()
        cSupplier.DataSource = db.GetDatatable("select * from tbsupplier")
        cSupplier.DisplayMember = "nama_supplier"
    End Sub

    Sub refreshkategori()
        cKategori.DataSource = db.GetDatatable("select kategori from tbkategori")
        cKategori.DisplayMember = "kategori"
    End Sub

    Sub refreshvendor()
        cVendor.DataSource = db.GetDatatable("select vendor from tbvendor")
        cVendor.DisplayMember = "vendor"
    End Sub

    Private Sub tkode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tKode.Enter
        ' "OTOMATIS" is a placeholder. It is cleared on entry so the user can type a code, and
        ' tkode_Leave puts it back when the box is left empty.
        If tKode.Text = "OTOMATIS" Then tKode.Clear()
    End Sub

    Private Sub tkode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tKode.Leave
        If tKode.Text = "" Then tKode.Text = "OTOMATIS"
    End Sub

    ''' <summary>
    ''' Steps in order: require a name; warn about a duplicate code; optionally ask for the admin
    ''' password; create a typed supplier; then build one batch that updates the product, rewrites
    ''' its serial rows and records any stock change. After the batch it inserts any new category or
    ''' vendor and refreshes the product list.
    ''' </summary>
    Private Sub BSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        'CEK NAMA TDK KOSONG
        If tNama.Text = "" Then
            MsgBox("Harap isi nama Produk", MsgBoxStyle.Exclamation, "Kesalahan")
            tNama.Focus()
            Return
        End If
        'CEK DUPLIKASI KODE
        With db
            ' A duplicate code only triggers a question, so the user can keep the code anyway by
            ' answering Yes.
            If .CheckID("tbProduk", "kode_produk", tKode.Text, "kode_produk", tKode.Tag, "") Then
                If MsgBox("Kode produk telah dipakai! Lanjutkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Duplikasi Kode") = MsgBoxResult.No Then
                    Return
                End If
            End If
        End With
        If Konfig.PasswordEditProduk Then
            'TAMPILKAN PROMPT PASSWORD ADMIN
            While Not GeneratePassword(Me)
                Application.DoEvents()
            End While
            If Not PasswordBenar Then Return
        End If
        'CEK SUPPLIER
        If cSupplier.FindStringExact(cSupplier.Text) < 0 Then
            With db
                .Execute("insert into tbsupplier values('" & .Notis("tbsupplier", "id_supplier", "S", 4) & "','" & MySqlHelper.EscapeString(cSupplier.Text) & "','-','-','-') on duplicate key update id_supplier=id_supplier;", True, True, True)
                cSupplier.Tag = cSupplier.Text
                refreshsupplier()
                ' The typed name is restored after the list reloads so it selects the new row; the
                ' goods-in code later reads alamat_supplier and telp from the row at
                ' SelectedIndex.
                cSupplier.Text = cSupplier.Tag
            End With
        End If
        Dim q As String
        'PROSES UPDATE PRODUK
        Dim xid As String
        xid = Me.Tag
        ' The escaped id goes into hand-written WHERE clauses, while the raw xid is passed to
        ' items.
        Dim xidSql As String = MySqlHelper.EscapeString(If(xid, ""))
        With db
            .Edit("id_produk='" & xidSql & "'")
            .items("id_Produk", xid, False)
            .items("kode_produk", tKode.Text, False)
            .items("nama_Produk", tNama.Text, False)
            .items("nama_supplier", cSupplier.Text, False)
            .items("kategori", cKategori.Text, False)
            .items("VENDOR", cVendor.Text, False)
            .items("harga_pokok", tPokok.Value, False)
            .items("harga_jual", tJual.Value, False)
            .items("harga_grosir_1", tGrosir1.Value, False)
            .items("harga_grosir_2", tGrosir2.Value, False)
            .items("qty_grosir_1", tQty1.Value, False)
            .items("qty_grosir_2", tQty2.Value, False)
            .items("stok", tStok.Value, False)
            .items("csn", cSN.Checked, False)
            ' Update returns SQL text, and it is appended to q rather than run here, so everything
            ' reaches the server in the Execute call below.
            q = .Update("tbProduk")
            'PROSES SERIAL NUMBER
            q &= "Delete from tbsnproduk where id_produk='" & xidSql & "';"
            ' With serial numbers on, one row is written per serial in dt, shown by the grid or
            ' hidden by its search filter.
            If cSN.Checked And dt.Select().Length > 0 Then
                'apabila dengan SN
                For Each r As DataRow In dt.Select()
                    q &= "insert into tbsnproduk values('" & MySqlHelper.EscapeString(Convert.ToString(r(0))) & "','" & xidSql & "') on duplicate key update sn=sn;"
                Next
            Else
                'apabila tanpa SN
                q &= "delete from tbsnproduk where id_produk='" & xidSql & "';"
                ' Without serial numbers, one '-' row is written per unit of stock: a stock of 3
                ' gives three rows, and a stock of 0 gives none.
                For i As Integer = 1 To tStok.Value
                    .Add()
                    .items("sn", "-", False)
                    .items("id_produk", xid, False)
                    q &= .Update("tbsnproduk")
                Next
            End If
            Dim stok As Double
            'CATAT MUTASI STOK
            stok = tStok.Value - tStok.Tag
            If stok < 0 Then
                'barang keluar manual
                Dim xfaktur As String
                xfaktur = .Notis("tbKeluar", "faktur", "KL", 10)
                .Add()
                .items("faktur", xfaktur, False)
                .items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                .items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                ' Goods-out is valued at the selling price: 2 units at a selling price of 100000
                ' give a total of 200000.
                .items("total", tJual.Value * (-stok), False)
                .items("bayar", tJual.Value * (-stok), False)
                .items("pembayaran", "Tunai", False)
                .items("nama_customer", "UMUM", False)
                .items("alamat_customer", "-", False)
                .items("telp", "-", False)
                .items("keterangan", "-", False)
                .items("akses", "Edit Produk", False)
                .items("operator", Log.Username, False)
                q &= .Update("tbKeluar")

                .Add()
                .items("faktur", xfaktur, False)
                .items("id_produk", xid, False)
                .items("nama_produk", tNama.Text, False)
                .items("kategori", cKategori.Text, False)
                .items("kode_produk", tKode.Text, False)
                .items("harga_pokok", tPokok.Value, False)
                .items("harga_jual", tJual.Value, False)
                .items("qty", -stok, False)
                .items("total", tJual.Value * (-stok), False)
                .items("potongan", 0, False)
                ' Profit per unit is selling price minus cost price: (100000 - 80000) × 2 = 40000.
                .items("laba", (tJual.Value - tPokok.Value) * (-stok), False)
                q &= .Update("tbdetailKeluar")

                'catat perubahan mutasi
                q &= SetMutasi(xfaktur, xid, "keluar", -stok)

                'catat sn produk yang dihapus
                For i As Integer = 0 To dt2.Rows.Count - 1
                    ' A serial number that was in the load-time snapshot but is missing from the
                    ' grid's table is recorded as leaving under this invoice.
                    If DGVSN.DataSource.Select("sn='" & Convert.ToString(dt2.Rows(i)(0)).Replace("'", "''") & "'").Length = 0 Then
                        .Add()
                        .items("sn", dt2.Rows(i)(0), False)
                        .items("id_produk", xid, False)
                        .items("faktur", xfaktur, False)
                        q &= .Update("tbsnkeluar")
                    End If
                Next

            ElseIf stok > 0 Then
                'barang masuk manual
                Dim xfaktur As String
                ' Goods-in is valued at cost price: +3 units at 80000 give 240000.
                xfaktur = .Notis("tbMasuk", "faktur", "MS", 10)
                .Add()
                .items("faktur", xfaktur, False)
                .items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                .items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                .items("total", tPokok.Value * stok, False)
                .items("bayar", tPokok.Value * stok, False)
                .items("pembayaran", "Tunai", False)
                .items("nama_supplier", cSupplier.Text, False)
                .items("alamat_supplier", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("alamat_supplier"), False)
                .items("telp", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("telp"), False)
                .items("keterangan", "-", False)
                .items("akses", "tambah produk", False)
                .items("operator", Log.Username, False)
                q &= .Update("tbMasuk")

                .Add()
                .items("faktur", xfaktur, False)
                .items("id_produk", xid, False)
                .items("nama_produk", tNama.Text, False)
                .items("kategori", cKategori.Text, False)
                .items("kode_produk", tKode.Text, False)
                .items("harga_pokok", tPokok.Value, False)
                .items("harga_jual", tJual.Value, False)
                .items("qty", stok, False)
                .items("total", tPokok.Value * stok, False)
                q &= .Update("tbdetailMasuk")

                'catat perubahan mutasi
                q &= SetMutasi(xfaktur, xid, "masuk", stok)

                'catat sn produk yang ditambahkan
                For Each r As DataRow In dt.Select()
                    ' A serial number in the list that was not in the load-time snapshot is
                    ' recorded as arriving under this invoice.
                    If dt2.Select("sn='" & Convert.ToString(r(0)).Replace("'", "''") & "'").Length = 0 Then
                        .Add()
                        .items("sn", r(0), False)
                        .items("id_produk", xid, False)
                        .items("faktur", xfaktur, False)
                        q &= .Update("tbsnmasuk")
                    End If
                Next
            End If

            'katakan ke server
            .Execute(q, True, True, True)
            ' A typed category or vendor that is not in its list is inserted only after the main
            ' batch; "on duplicate key" turns a repeat insert into no change.
            If cKategori.FindStringExact(cKategori.Text) < 0 Then
                .Execute("insert into tbkategori values('" & MySqlHelper.EscapeString(cKategori.Text) & "','-') on duplicate key update kategori=kategori;", True, True, True)
            End If
            If cVendor.FindStringExact(cVendor.Text) < 0 Then
                .Execute("insert into TBVENDOR values('" & MySqlHelper.EscapeString(cVendor.Text) & "','-') on duplicate key update vendor=vendor;", True, True, True)
            End If

        End With
        ' Refreshes frmProduk and closes this form; the close happens only if frmProduk is
        ' visible.
        segarkan(xid)
    End Sub

    ''' <summary>
    ''' Reloads the product list, selects the saved product again and filters the serial grid to
    ''' that product's real serial numbers.
    ''' </summary>
    Sub segarkan(ByVal xid As String)
        With frmProduk
            If .Visible Then
                .Tampil()
                .dgv.SetBarisX(xid)
                .dgvSN.Filter("id_produk like '%" & xid & "%' and sn<>'-'")
                Me.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closes any open supplier form and then opens the add-supplier form; exceptions are ignored.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSupplier.Click
        Try
            frmSupplier.Close()
            ShowFormX(frmTambahSupplier, Me)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens frmKategori, then closes it and opens it again inside a Try whose errors are ignored.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bKategori.Click
        ShowFormX(frmKategori, Me)
        Try
            frmKategori.Close()
            ShowFormX(frmKategori, Me)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TJual_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyDownMove(sender, e, False)
    End Sub

    ''' <summary>
    ''' When checked, the form widens to 825 to show the serial panel, and stock is locked to the
    ''' number of serial rows in dt. When unchecked, it narrows to 410 and stock can be typed by
    ''' hand.
    ''' </summary>
    Private Sub CSN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cSN.CheckedChanged
        Try
            If cSN.Checked Then
                Me.Width = 825
                tStok.Enabled = False
                ' Rows.Count counts every row in the table, including rows hidden by the tCari
                ' filter.
                tStok.Text = dt.Rows.Count
                tSN.Focus()
            Else
                tStok.Enabled = True
                Me.Width = 410
                tStok.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enter in the serial box adds the serial number, the same as pressing bSN.
    ''' </summary>
    Private Sub TSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSN.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks run in this order: the box is not empty; no deletion happened yet; the serial number
    ''' is not in tbsnproduk for any product; it is not already in the grid.
    ''' </summary>
    Private Sub BSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSN.Click
        If tSN.Text = "" Then
            MsgBox("Harap isi SN", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            Return
        End If
        'cek apakah telah digunakan sebelumnya?
        If hapus Then
            MsgBox("Setelah hapus SN silahkan simpan terlebih dahulu, Edit SN tidak dapat melakukan penghapusan dan penambahan dalam satu proses edit!", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            Return
        End If

        If db.CheckID("tbsnproduk", "sn", tSN.Text, "sn", "", "") Then
            MsgBox(tSN.Text & " sudah digunakan", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            tSN.Clear()
            Return
        End If
        'cek apakah sudah dimasukkan
        If DGVSN.Check("sn", tSN.Text) Then
            MsgBox(tSN.Text & " sudah dimasukkan", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            tSN.Clear()
            Return
        End If

        ' Stock goes up with each added serial number, so on save the difference from tStok.Tag
        ' equals the number added; for example, "4" becomes 5.
        tStok.Text += 1
        dt.Rows.Add(tSN.Text)
        HITUNG()
        tSN.Focus()
        tSN.Clear()
        ' From here on, the Delete key in the grid is refused until the form is saved.
        tambah = True
    End Sub

    Private Sub TCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
        Try
            ' The filter changes only the table's view. Errors from the filter text, such as a
            ' stray quote, are ignored.
            dt.DefaultView.RowFilter = "sn like '%" & sender.text & "%'"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DgvSN_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVSN.CellContentClick

    End Sub
    ''' <summary>
    ''' Set by BSN_Click once a serial number has been added; it blocks deletes in this session.
    ''' </summary>
    Dim tambah As Boolean = False
    ''' <summary>
    ''' Set when a grid row has been deleted; it blocks additions in this session.
    ''' </summary>
    Dim hapus As Boolean = False
    ''' <summary>
    ''' Delete removes the current row from the bound table and lowers stock by one, the mirror of
    ''' BSN_Click.
    ''' </summary>
    Private Sub dgvSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVSN.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If tambah Then
                    MsgBox("Setelah tambah SN silahkan simpan terlebih dahulu, Edit SN tidak dapat melakukan penghapusan dan penambahan dalam satu proses edit!", MsgBoxStyle.Exclamation, "Kesalahan")
                    tSN.Focus()
                    Return
                End If
                DGVSN.CurrentRow.DataBoundItem.Delete()
                tStok.Text -= 1
                HITUNG()

                hapus = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows grid rows against stock, for example "3 / 3"; the grid count follows the tCari filter.
    ''' </summary>
    Sub HITUNG()
        lInfo.Text = DGVSN.Rows.Count & " / " & tStok.Text
    End Sub

    Private Sub dgvSN_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DGVSN.RowStateChanged
        HITUNG()
    End Sub

    ''' <summary>
    ''' One handler gives the input controls and buttons the shared key navigation of KeyDownMove.
    ''' </summary>
    Private Sub frmEditProduk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cKategori.KeyDown, cSupplier.KeyDown, tNama.KeyDown, tKode.KeyDown, tStok.KeyDown, tPokok.KeyDown, tJual.KeyDown, tGrosir1.KeyDown, tGrosir2.KeyDown, tQty1.KeyDown, tQty2.KeyDown, bBatal.KeyDown, bSimpan.KeyDown, cVendor.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    ''' <summary>
    ''' Closes any open vendor form and then opens the add-vendor form; exceptions are ignored.
    ''' </summary>
    Private Sub bVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVendor.Click
        Try
            frmTambahVendor.Close()
            ShowForm(frmTambahVendor, Me, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the configuration each time the form loads. When the wholesale quantity boxes are
    ''' hidden, the price boxes widen to the width of tStok; otherwise they stay at 202 to leave
    ''' room for the quantity column.
    ''' </summary>
    Sub LoadKonfig()
        With Konfig
            lVendor.Visible = .ShowVendor
            bVendor.Visible = .ShowVendor
            cVendor.Visible = .ShowVendor
            lGrosir.Visible = .GrosirQty
            tQty.Visible = .GrosirQty
            tQty1.Visible = .GrosirQty
            tQty2.Visible = .GrosirQty
            If .GrosirQty Then
                tPokok.Width = 202
            Else
                tPokok.Width = tStok.Width
            End If

            tJual.Width = tPokok.Width
            tGrosir1.Width = tJual.Width
            tGrosir2.Width = tJual.Width
            ' The cost-price field shows only when the user's level allows it.
            lPokok.Visible = Leveling.Status("masterproduk_tampil_harga_pokok")
            tPokok.Visible = lPokok.Visible
        End With
    End Sub

    ''' <summary>
    ''' Ctrl+Enter saves from anywhere on the form by pressing bSimpan.
    ''' </summary>
    Private Sub frmEditProduk_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmEditProduk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadKonfig()
    End Sub
End Class
