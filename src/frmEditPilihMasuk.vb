''' <summary>
''' Edits or adds one line of frmTambahMasuk's intake list. The caller either calls edit with an
''' existing list row, which sets editb, or calls kosongkan with a product row and sets dr2 before
''' showing the form. On becoming visible in add mode, LoadSN builds an empty serial table that
''' reads dr2's csn flag. Quantity and price changes recompute the line total and the weighted
''' average cost. On save, the product's rows in dtSNList are replaced by the serial table, then
''' either the selected dtList row is overwritten or simpan merges or appends.
''' </summary>
Public Class frmEditPilihMasuk
    Public dt As DataTable
    Public dr2 As DataGridViewRow
    Dim editb As Boolean = False
    ''' <summary>
    ''' On Error Resume Next skips only a failing assignment and continues with the next one. editb
    ''' is set first so the VisibleChanged handler will not rebuild the serial table.
    ''' </summary>
    Sub edit(ByVal dr As DataGridViewRow)
        On Error Resume Next
        editb = True
        With dr
            tNama.Text = .Cells("nama_produk").Value
            ' Filtering frmTambahMasuk.DGV to this product makes its CurrentRow that product's
            ' row, which dr2 then reads for the csn flag.
            frmTambahMasuk.DGV.Filter("id_produk='" & .Cells("id_produk").Value & "'")
            dr2 = frmTambahMasuk.DGV.CurrentRow
            idProduk = .Cells("id_produk").Value
            cSN.Checked = dr2.Cells("csn").Value
            cSN.Enabled = False
            tLama.Text = .Cells("modal").Value
            tBaru.Text = .Cells("Masuk").Value
            tStok.Text = frmTambahMasuk.DGV.DataSource.Select("id_produk='" & .Cells("id_produk").Value & "'")(0)("stok")
            tQty.Text = .Cells("qty").Value
            tJual.Text = .Cells("harga").Value
            cxMarkup.Checked = .Cells("markup").Value
            tTotal.Text = .Cells("subtotal").Value
        End With
    End Sub
    Private Sub frmEditPilihMasuk_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If Not editb Then LoadSN()
            ' While cSN is checked, tQty is disabled, so the following tQty.Focus has no effect
            ' and tSN keeps focus.
            If cSN.Checked Then tSN.Focus()
            tQty.Focus()
        End If
    End Sub
    Private Sub tDiskon_TextChanged(sender As Object, e As EventArgs) Handles tQty.TextChanged, tBaru.TextChanged
        ' The total is recomputed only for the box being typed in, or for tQty changed in code,
        ' such as by the serial count.
        If sender.focused Then
            tTotal.Text = tBaru.Value * tQty.Value
        ElseIf sender.name = tQty.Name Then
            tTotal.Text = tBaru.Value * tQty.Value
        End If

        Dim harga_pokok1, harga_pokok2 As Long
        harga_pokok1 = tLama.Value
        harga_pokok2 = tBaru.Value
        Dim s1, s2, s As Integer, harga_pokok As Double
        s1 = tStok.Value
        s2 = tQty.Value
        s = s1 + s2
        ' The result is a stock-weighted average: 10 in stock at 1000 plus 5 at 1300 gives
        ' (10000+6500)/15 = 1100. With stock and qty both 0 this is 0/0, NaN, and the check below
        ' shows the new price instead.
        harga_pokok = ((harga_pokok1 * s1) + (harga_pokok2 * s2)) / s
        tMarkup.Text = FormatNumber((harga_pokok), 0)
        If tMarkup.Text = "NaN" Then tMarkup.Text = tBaru.Text
    End Sub

    Private Sub bSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        If tQty.Value = 0 Then
            MsgBox("Masukkan Stok", MsgBoxStyle.Exclamation, "Data Tidak Lengkap") : Exit Sub
        End If
        ' In edit mode this product's serials are replaced by the table's rows; in add mode the
        ' table's rows are appended to the serials already listed. The tCari row filter does not
        ' hide rows from DataSource.rows.
        Dim dt2() As DataRow = frmTambahMasuk.dtSNList.Select("id_produk='" & idProduk & "'")
        For i As Integer = 0 To dt2.Length - 1
            If editb Then dt2(i).Delete()
        Next
        For Each dr1 As DataRow In DGVSN.DataSource.rows
            frmTambahMasuk.dtSNList.Rows.Add(dr1("sn"), idProduk)
        Next
        If editb = True Then 'mode edit
            ' The written row is found by listDGV's current index, so that grid's selection and
            ' row order must still match dtList.
            With frmTambahMasuk.dtList.Rows(frmTambahMasuk.listDGV.CurrentRow.Index)
                .Item("markup") = cxMarkup.Checked
                .Item("qty") = tQty.Value
                .Item("subtotal") = tTotal.Value
                .Item("Masuk") = tBaru.Value
                .Item("harga") = tJual.Value
                frmTambahMasuk.hitung()
                Me.Close()
            End With
        Else
            simpan()
        End If
    End Sub
    ''' <summary>
    ''' When the product is already listed, its qty grows and the subtotal uses that row's stored
    ''' Masuk price. For example, qty 3 at 1000 plus 2 gives 5 and 5000. The GoTo skips the append.
    ''' </summary>
    Sub simpan()
        Dim dt As DataTable = frmTambahMasuk.dtList
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            If idProduk = dt.Rows(i)("id_produk") Then
                dt.Rows(i)("qty") = mdlTools.Nomer(tQty.Value) + mdlTools.Nomer(dt.Rows(i)("qty"))
                dt.Rows(i)("subtotal") = mdlTools.Nomer(dt.Rows(i)("Masuk")) * mdlTools.Nomer(dt.Rows(i)("qty"))
                frmTambahMasuk.listDGV.setBaris(i)
                GoTo NS
            End If
        Next
        ' Values are positional, so their order must match dtList's columns. The second value
        ' numbers the line after the existing rows.
        dt.Rows.Add(idProduk, dt.Rows.Count + 1, NamaProduk, cxMarkup.Checked, tLama.Value, tBaru.Value, tJual.Value, tQty.Value, tTotal.Value)
        frmTambahMasuk.listDGV.setBaris(dt.Rows.Count - 1)
NS:
        frmTambahMasuk.FILTERSN() : frmTambahMasuk.hitung() : frmTambahMasuk.tCari.Text = ""
        Me.Close()
    End Sub
    Dim idProduk As String, NamaProduk As String, HargaPokok As Long, HargaJual As Long, Qty As Long, Disc As Long, Stok As Long, SubTotal As Long
    ''' <summary>
    ''' Loads the chosen product for add mode. The id comes from the row's first cell.
    ''' </summary>
    Sub kosongkan(ByVal dr As DataGridViewRow)
        With dr
            idProduk = .Cells(0).Value
            NamaProduk = .Cells("nama_produk").Value
            HargaPokok = .Cells("harga_pokok").Value
            HargaJual = .Cells("harga_jual").Value
            Stok = .Cells("stok").Value
            Disc = 0
        End With
    End Sub
    ''' <summary>
    ''' Enter in tQty saves. Other keys, and all keys in tNama and tJual, go to KeyDownMove.
    ''' </summary>
    Private Sub tQty_KeyDown(sender As Object, e As KeyEventArgs) Handles tQty.KeyDown, tNama.KeyDown, tJual.KeyDown
        If sender.name = tQty.Name And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick() : e.Handled = True
        Else
            mdlTools.KeyDownMove(sender, e, False)
        End If
    End Sub
#Region "SN"
    ''' <summary>
    ''' When the product uses serials, qty restarts at 0 because it then follows the serial count.
    ''' </summary>
    Sub LoadSN()
        dt = New DataTable
        dt.Columns.Add("sn")
        DGVSN.DataSource = dt

        cSN.Checked = dr2.Cells("csn").Value
        If cSN.Checked Then
            tQty.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Width 728 shows pnSide, which starts at x 398. Width 392 hides it. Any exception, such as dt
    ''' not yet created, is swallowed.
    ''' </summary>
    Private Sub CSN_CheckedChanged(sender As Object, e As EventArgs) Handles cSN.CheckedChanged
        Try
            If cSN.Checked Then
                Width = 728
                tQty.Enabled = False
                tQty.Text = dt.Rows.Count
                tSN.Focus()
            Else
                tQty.Enabled = True
                Width = 392
                tQty.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TSN_KeyDown(sender As Object, e As KeyEventArgs) Handles tSN.KeyDown
        If e.KeyCode = Keys.Enter Then bSN.PerformClick()
    End Sub
    Private Sub BSN_Click(sender As Object, e As EventArgs) Handles bSN.Click
        If tSN.Text = "" Then
            MsgBox("Harap isi SN", MsgBoxStyle.Exclamation, "Kesalahan") : tSN.Focus()
        Else
            ' A serial already found by db.CheckID in tbsnproduk is cleared without being added.
            ' After that, duplicates within this grid are rejected.
            If db.CheckID("tbsnproduk", "sn", tSN.Text, "sn", "", "") Then tSN.Focus() : tSN.Clear() : Exit Sub
            If DGVSN.Check("sn", tSN.Text) Then
                MsgBox(tSN.Text & " sudah dimasukkan", MsgBoxStyle.Exclamation, "Kesalahan")
                tSN.Focus() : tSN.Clear() : Exit Sub
            Else
                dt.Rows.Add(tSN.Text)
                HITUNG()
                tSN.Focus() : tSN.Clear()
                tQty.Text = dt.Rows.Count
            End If
        End If
    End Sub
    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        Try
            ' Matches the typed text anywhere in the serial. A quote in the text makes the filter
            ' expression invalid, and the catch ignores it.
            dt.DefaultView.RowFilter = "sn like '%" & sender.text & "%'"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgvSN_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVSN.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                DGVSN.Rows.Remove(DGVSN.CurrentRow)
                ' Keeps qty equal to the count after one serial is removed.
                tQty.Text -= 1
                HITUNG()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Sub HITUNG()
        ' Shows visible rows over total rows, for example "2 / 5" when the filter matches 2 of 5
        ' serials.
        lInfo.Text = DGVSN.Rows.Count & " / " & dt.Rows.Count
    End Sub
    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles DGVSN.RowStateChanged
        HITUNG()
    End Sub
#End Region
    Private Sub frmEditPilihMasuk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
