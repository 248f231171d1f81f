''' <summary>
''' Adds one product and books its opening stock. The load path is LoadKonfig, then LoadSN, then
''' kosongkan. Serial numbers go into the DataTable dt, which backs DGVSN, and each one sets tStok
''' to the row count. BSimpan_Click builds a single SQL string: the product insert, then an outgoing
''' (tbKeluar) record for negative stock or an incoming (tbMasuk) record for positive stock, then
''' serial rows and a mutation. It runs that string with one Execute, then inserts any new category
''' or vendor separately. segarkan then resets the form and asks the product list and the owner form
''' to redisplay.
''' </summary>
Public Class frmTambahProduk
    ''' <summary>
    ''' Holds the single column "sn"; it is created in LoadSN and must exist before kosongkan or any
    ''' serial handler runs.
    ''' </summary>
    Dim dt As DataTable
    Private Sub BBatal_Click(sender As System.Object, e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets every input for the next product. The grosir quantities are refilled from Konfig
    ''' rather than blanked. Unchecking cSN raises CSN_CheckedChanged, which shrinks the form back
    ''' to 410 pixels and re-enables tStok (the designer starts cSN checked).
    ''' </summary>
    Sub kosongkan()
        Call refreshsupplier()
        Call refreshkategori()
        Call refreshVendor()
        tNama.Clear()
        cSupplier.Text = ""
        cKategori.Text = ""
        cVendor.Text = "NO VENDOR"
        tPokok.Text = ""
        tJual.Text = ""
        tGrosir1.Text = ""
        tGrosir2.Text = ""
        tQty1.Text = Konfig.QtyGrosir1
        tQty2.Text = Konfig.QtyGrosir2
        tStok.Text = ""

        tKode.Clear()
        ' Once focus leaves the emptied code box, tkode_Leave writes "OTOMATIS" back, which
        ' BSimpan_Click treats as "generate a code".
        tKode.Focus()
        tKode.Tag = "OTOMATIS"
        dt.Rows.Clear()
        dt.Rows.Clear()
        cSN.Checked = False
    End Sub
    Private Sub frmTambahProduk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' VB binds = tighter than And, so this reads as Control pressed And (KeyCode = Enter):
        ' Ctrl+Enter saves.
        If e.Control And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
        End If
    End Sub

    Private Sub frmTambahProduk_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' LoadSN must run before kosongkan, because kosongkan calls dt.Rows.Clear and dt is
        ' Nothing until LoadSN creates it.
        Call LoadKonfig()
        Call LoadSN()
        Call kosongkan()
    End Sub
    Sub LoadKonfig()
        With Konfig
            lVendor.Visible = .ShowVendor
            bVendor.Visible = .ShowVendor
            cVendor.Visible = .ShowVendor

            lGrosir.Visible = .GrosirQty
            tQty.Visible = .GrosirQty
            tQty1.Visible = .GrosirQty
            tQty2.Visible = .GrosirQty

            ' With the grosir quantity column shown, the price boxes narrow to 202 to leave room
            ' for it; otherwise they match tStok's 272.
            If .GrosirQty = True Then
                tJual.Width = 202
            Else
                tJual.Width = tStok.Width
            End If

            tPokok.Width = tJual.Width
            tGrosir1.Width = tJual.Width
            tGrosir2.Width = tJual.Width
        End With

        ' When a purchase or incoming-goods form is open, opening stock is not typed here, so
        ' tStok stays disabled.
        If frmTambahBeli.Visible = True Or frmTambahMasuk.Visible = True Then
            tStok.Enabled = False
        End If
    End Sub
    Sub refreshsupplier()
        ' Setting DataSource replaces the list, so any text typed into the combo is lost;
        ' BSimpan_Click saves it in Tag first for that reason.
        cSupplier.DataSource = db.GetDatatable("select * from tbsupplier")
        cSupplier.DisplayMember = "nama_supplier"
    End Sub
    Sub refreshkategori()
        cKategori.DataSource = db.GetDatatable("select kategori from tbkategori")
        cKategori.DisplayMember = "kategori"
    End Sub
    Sub refreshVendor()
        cVendor.DataSource = db.GetDatatable("select vendor from tbvendor")
        cVendor.DisplayMember = "vendor"
    End Sub
    Private Sub tkode_Enter(sender As Object, e As System.EventArgs) Handles tKode.Enter
        ' Clears the placeholder on entry so the user types a code over an empty box.
        If tKode.Text = "OTOMATIS" Then
            tKode.Clear()
        End If
    End Sub
    Private Sub tkode_Leave(sender As Object, e As System.EventArgs) Handles tKode.Leave
        If tKode.Text = "" Then
            tKode.Text = "OTOMATIS"
        End If
    End Sub


    Private Sub BSimpan_Click(sender As System.Object, e As System.EventArgs) Handles bSimpan.Click
        ' A product name is the only required field; prices and stock fall back to whatever
        ' IntTextbox.Value gives for blank text.
        If tNama.Text = "" Then
            MsgBox("Harap isi nama Produk", MsgBoxStyle.Exclamation, "Kesalahan")
            tNama.Focus()
            Exit Sub
        End If

        With db
            ' The duplicate check runs on the text as typed, before "OTOMATIS" is replaced.
            ' Answering Yes saves the product under a code that already exists.
            If .CheckID("tbProduk", "kode_produk", tKode.Text, "kode_produk", "", "") = True Then
                If MsgBox("Kode produk telah dipakai! Lanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Duplikasi Kode") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' A SelectedIndex below zero means the supplier name was typed rather than picked. It
            ' is inserted with '-' for the other three columns, and an existing key is left
            ' unchanged.
            If cSupplier.FindStringExact(cSupplier.Text) < 0 Then
                .Execute("insert into tbsupplier values('" & .Notis("tbsupplier", "id_supplier", "S", 4) & "','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cSupplier.Text) & "','-','-','-') on duplicate key update id_supplier=id_supplier;", True, True, True)
                cSupplier.Tag = cSupplier.Text
                Call refreshsupplier()
                cSupplier.Text = cSupplier.Tag
            End If
0:
            ' Only the placeholder is replaced; a code the user typed is kept as is.
            If tKode.Text = "OTOMATIS" Then
                tKode.Text = .Notis("tbProduk", "kode_produk", "B", 5)
            End If

            Dim newid As String = ""
            newid = .Notis("tbProduk", "id_produk", "B", 7)
            ' Jumps back to label 0 and calls .Notis again until it returns a non-empty id and the
            ' code is no longer the placeholder.
            If newid = "" Or tKode.Text = "OTOMATIS" Then
                GoTo 0
            End If

            .Add()
            .Items("id_Produk", newid, False)
            .Items("kode_produk", tKode.Text, False)
            .Items("nama_Produk", tNama.Text, False)
            .Items("nama_supplier", cSupplier.Text, False)
            .Items("kategori", cKategori.Text, False)
            .Items("VENDOR", cVendor.Text, False)
            .Items("harga_pokok", tPokok.Value, False)
            .Items("harga_jual", tJual.Value, False)
            .Items("harga_grosir_1", tGrosir1.Value, False)
            .Items("harga_grosir_2", tGrosir2.Value, False)
            .Items("qty_grosir_1", tQty1.Value, False)
            .Items("qty_grosir_2", tQty2.Value, False)
            .Items("stok", tStok.Value, False)
            .Items("csn", cSN.Checked, False)

            Dim str As String = .Update("tbProduk")

            Dim newfaktur As String = ""
            ' Negative opening stock is booked as a sale at the selling price. Example: tStok =
            ' -3, tJual = 10000 and tPokok = 8000 give total and bayar 30000, qty 3 and laba
            ' (10000 - 8000) * 3 = 6000.
            If tStok.Value < 0 Then
                newfaktur = .Notis("tbKeluar", "faktur", "KL", 10)

                .Add()
                .Items("faktur", newfaktur, False)
                .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                .Items("total", tJual.Value * -tStok.Value, False)
                .Items("bayar", tJual.Value * -tStok.Value, False)
                .Items("pembayaran", "Tunai", False)
                .Items("nama_customer", "UMUM", False)
                .Items("alamat_customer", "-", False)
                .Items("telp", "-", False)
                .Items("keterangan", "-", False)
                .Items("akses", "Tambah Produk", False)
                .Items("operator", Log.Username, False)
                str += .Update("tbKeluar")

                .Add()
                .Items("faktur", newfaktur, False)
                .Items("id_produk", newid, False)
                .Items("nama_produk", tNama.Text, False)
                .Items("kategori", cKategori.Text, False)
                .Items("kode_produk", tKode.Text, False)
                .Items("harga_pokok", tPokok.Value, False)
                .Items("harga_jual", tJual.Value, False)
                .Items("qty", -tStok.Value, False)
                .Items("total", tJual.Value * -tStok.Value, False)
                .Items("potongan", 0, False)
                .Items("laba", (tJual.Value - tPokok.Value) * -tStok.Value, False)
                str += .Update("tbdetailKeluar")

                ' serial number
                If cSN.Checked = True And dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1 Step 1
                        .Add()
                        .Items("sn", dt.Rows(i).Item(0), False)
                        .Items("id_produk", newid, False)
                        .Items("faktur", newfaktur, False)
                        str += .Update("tbsnkeluar")
                    Next
                End If

            ElseIf tStok.Value > 0 Then
                newfaktur = .Notis("tbMasuk", "faktur", "MS", 10)

                .Add()
                .Items("faktur", newfaktur, False)
                .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
                .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
                .Items("total", tPokok.Value * tStok.Value, False)
                .Items("bayar", tPokok.Value * tStok.Value, False)
                .Items("pembayaran", "Tunai", False)
                .Items("nama_supplier", cSupplier.Text, False)
                ' Address and phone are read from the supplier DataTable row at the combo's
                ' selected index.
                .Items("alamat_supplier", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("alamat_supplier"), False)
                .Items("telp", cSupplier.DataSource.rows(cSupplier.SelectedIndex).item("telp"), False)
                .Items("keterangan", "-", False)
                .Items("akses", "Tambah Produk", False)
                .Items("operator", Log.Username, False)
                str += .Update("tbMasuk")

                .Add()
                .Items("faktur", newfaktur, False)
                .Items("id_produk", newid, False)
                .Items("nama_produk", tNama.Text, False)
                .Items("kategori", cKategori.Text, False)
                .Items("kode_produk", tKode.Text, False)
                .Items("harga_pokok", tPokok.Value, False)
                .Items("harga_jual", tJual.Value, False)
                .Items("qty", tStok.Value, False)
                .Items("total", tPokok.Value * tStok.Value, False)
                str += .Update("tbdetailMasuk")

                ' serial number
                If cSN.Checked = True And dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1 Step 1
                        .Add()
                        .Items("sn", dt.Rows(i).Item(0), False)
                        .Items("id_produk", newid, False)
                        .Items("faktur", newfaktur, False)
                        str += .Update("tbsnmasuk")
                    Next
                End If

            End If

            ' input mutasi baru
            If tStok.Value <> 0 Then
                ' Records the signed stock change as "stok_awal" against the invoice created
                ' above. Zero stock creates no invoice, so it writes no mutation either.
                str += SetMutasi(newfaktur, newid, "stok_awal", tStok.Value)
            End If

            ' The product's own serial list is written whatever the sign of the stock.
            If cSN.Checked = True And dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1 Step 1
                    .Add()
                    .Items("sn", dt.Rows(i).Item(0), False)
                    .Items("id_produk", newid, False)
                    str += .Update("tbsnproduk")
                Next
            Else
                ' Without serials, stale rows for this id are deleted and one "-" row is inserted
                ' per unit. For stock 3 that is three rows; for zero or negative stock the loop
                ' does not run.
                str += "delete from tbsnproduk where id_produk='" & newid & "';"
                For i As Integer = 1 To tStok.Value Step 1
                    .Add()
                    .Items("sn", "-", False)
                    .Items("id_produk", newid, False)
                    str += .Update("tbsnproduk")
                Next
            End If

            ' Category and vendor inserts run after the main batch, and each runs only when its
            ' name was typed rather than picked from the list.
            .Execute(str, True, True, True)
            If cKategori.FindStringExact(cKategori.Text) < 0 Then .Execute("insert into tbkategori values('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cKategori.Text) & "','-') on duplicate key update kategori=kategori;", True, True, True)
            If cVendor.FindStringExact(cVendor.Text) < 0 Then .Execute("insert into TBVENDOR values('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cVendor.Text) & "','-') on duplicate key update vendor=vendor;", True, True, True)
            ' Always uses the newly generated id, so the product list highlights the row just
            ' saved.
            Call segarkan(newid)
        End With
    End Sub
    Private Sub BBaru_Click(sender As System.Object, e As System.EventArgs) Handles bBaru.Click
        Call kosongkan()
    End Sub
    Sub segarkan(xid As String)
        Call kosongkan()
        If frmProduk.Visible = True Then
            ' The product list is refreshed only if it is open; SetBarisX receives the new id
            ' before Tampil redraws.
            frmProduk.dgv.SetBarisX(xid)
            frmProduk.Tampil()
        End If
        Try
            ' Calls the owner's "tampil" by name late-bound. Any exception, such as a missing
            ' owner or missing method, is ignored.
            CallByName(Me.Owner, "tampil", CallType.Method)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles bSupplier.Click
        Try
            ' Closes frmSupplier before showing frmTambahSupplier with this form as owner; any
            ' error in either step is swallowed.
            frmSupplier.Close()
            ShowForm(frmTambahSupplier, Me, True)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles bKategori.Click
        Try
            frmKategori.Close()
            ShowForm(frmTambahKategori, Me, True)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tStok_Enter(sender As Object, e As System.EventArgs) Handles tStok.Enter
        tStok.Tag = tStok.Value
    End Sub
    Private Sub cVendor_Enter(sender As Object, e As System.EventArgs) Handles cVendor.Enter

    End Sub

    ''' <summary>
    ''' One handler serves every input so that KeyDownMove decides how keys move focus between them.
    ''' </summary>
    Private Sub TJual_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tGrosir1.KeyDown, tGrosir2.KeyDown, tPokok.KeyDown, _
            tJual.KeyDown, tQty1.KeyDown, tQty2.KeyDown, tStok.KeyDown, cKategori.KeyDown, cSupplier.KeyDown, cVendor.KeyDown, tNama.KeyDown, tKode.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Sub LoadSN()
        dt = New DataTable()
        dt.Columns.Add("sn")
        ' Binding the grid to dt means grid rows follow dt.DefaultView, including any RowFilter
        ' set by tCari.
        DGVSN.DataSource = dt
    End Sub
    Private Sub CSN_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cSN.CheckedChanged
        Try
            ' While a purchase or incoming form is visible, the serial panel is never shown,
            ' whatever the checkbox state.
            If frmTambahBeli.Visible = True Or frmTambahMasuk.Visible = True Then
                Me.Width = 410
            Else
                If cSN.Checked = True Then
                    ' A width of 825 reveals pnSide beside the 405-pixel pTop. Stock then becomes
                    ' read-only and mirrors the serial count.
                    Me.Width = 825
                    tStok.Enabled = False
                    tStok.Text = dt.Rows.Count
                    tSN.Focus()
                Else
                    tStok.Enabled = True
                    Me.Width = 410
                    tStok.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region "serial number"
    Private Sub TSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tSN.KeyDown
        If e.KeyCode = Keys.Enter Then bSN.PerformClick()
    End Sub

    Private Sub BSN_Click(sender As System.Object, e As System.EventArgs) Handles bSN.Click
        ' A serial is rejected if it is empty, silently if it already exists in tbsnproduk, and
        ' with a message if it is already in this grid.
        If tSN.Text = "" Then
            MsgBox("Harap isi SN", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            Exit Sub
        End If

        If db.CheckID("tbsnproduk", "sn", tSN.Text, "sn", "", "") = True Then
            tSN.Focus()
            tSN.Clear()
            Exit Sub
        End If

        If DGVSN.Check("sn", tSN.Text) = True Then
            MsgBox(tSN.Text & " sudah dimasukkan", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            tSN.Clear()
            Exit Sub
        End If

        dt.Rows.Add(tSN.Text)
        HITUNG()
        tSN.Focus()
        tSN.Clear()
        ' Stock always equals the number of serials entered, e.g. three scans give tStok = 3.
        tStok.Text = dt.Rows.Count
    End Sub
    Private Sub TCari_TextChanged(sender As System.Object, e As System.EventArgs) Handles tCari.TextChanged
        Try
            ' Filters dt with a LIKE pattern. If the text makes the filter expression invalid, the
            ' exception is ignored and the previous filter stays.
            dt.DefaultView.RowFilter = "sn like '%" & sender.text & "%'"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgvSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGVSN.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Removes the selected serial and lowers tStok by one to keep it equal to the
                ' serial count.
                DGVSN.CurrentRow.DataBoundItem.Delete()
                tStok.Text -= 1
                HITUNG()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub HITUNG()
        ' Shows visible rows over total rows; a filter matching 2 of 5 serials displays "2 / 5".
        lInfo.Text = DGVSN.Rows.Count & " / " & dt.Rows.Count
    End Sub
    Private Sub dgvSN_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DGVSN.RowStateChanged
        ' Keeps the counter current when rows are added, removed or hidden by filtering.
        Call HITUNG()
    End Sub
#End Region

    Private Sub bVendor_Click(sender As System.Object, e As System.EventArgs) Handles bVendor.Click
        Try
            frmTambahVendor.Close()
            ShowForm(frmTambahVendor, Me, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cVendor_Leave(sender As Object, e As System.EventArgs) Handles cVendor.Leave
        ' An empty vendor falls back to "NO VENDOR", the same default kosongkan sets.
        If cVendor.Text = "" Then
            cVendor.Text = "NO VENDOR"
        End If
    End Sub
    Private Sub cVendor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cVendor.SelectedIndexChanged
    End Sub
End Class
