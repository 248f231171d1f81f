Public Class frmEditPilihBeli

    ''' <summary>
    ''' Holds the serial numbers scanned for this line. LoadSN binds it to DGVSN, and bSimpan copies
    ''' its rows into frmTambahBeli.dtSNList.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' LoadSN reads the csn flag from this row, so it must be assigned before the form is shown in
    ''' add mode.
    ''' </summary>
    Public dr2 As DataGridViewRow
    ''' <summary>
    ''' Only edit sets this to True. It makes the form skip LoadSN when shown and makes bSimpan
    ''' update the current list row instead of calling simpan.
    ''' </summary>
    Private editb As Boolean = False

    ''' <summary>
    ''' On Error Resume Next means a missing cell or a failed conversion only skips that line and
    ''' leaves the field as it was. cSN is disabled so an edited line cannot switch serial-number
    ''' mode.
    ''' </summary>
    Public Sub edit(ByVal dr As DataGridViewRow)
        On Error Resume Next
        editb = True
        With dr
            tNama.Text = .Cells("nama_produk").Value
            frmTambahBeli.DGV.Filter("id_produk='" & .Cells("id_produk").Value & "'")
            dr2 = frmTambahBeli.DGV.CurrentRow
            idProduk = .Cells("id_produk").Value
            cSN.Checked = dr2.Cells("csn").Value
            cSN.Enabled = False
            tLama.Text = .Cells("modal").Value
            tBaru.Text = .Cells("beli").Value
            ' Stock comes from the first data-source row with this id_produk; if there is none,
            ' the (0) index fails and the line is skipped.
            Me.tStok.Text = frmTambahBeli.DGV.DataSource.Select("id_produk='" & .Cells("id_produk").Value & "'")(0)("stok")
            Me.tQty.Text = .Cells("qty").Value
            tJual.Text = .Cells("harga").Value
            cxMarkup.Checked = .Cells("markup").Value
            tTotal.Text = .Cells("subtotal").Value
        End With
    End Sub
    Private Sub frmEditPilihBeli_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If Not editb Then LoadSN()
            ' When cSN is checked, tQty is disabled and cannot take focus, so tSN keeps it;
            ' otherwise the later call moves focus to tQty.
            If cSN.Checked Then tSN.Focus()
            tQty.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The total is rebuilt when the user types in either box, or whenever tQty changes in code, as
    ''' when a serial is scanned. A tBaru value set by edit leaves the stored subtotal alone.
    ''' </summary>
    Private Sub tDiskon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBaru.TextChanged, tQty.TextChanged
        If sender.focused Then
            tTotal.Text = (tBaru.Value * tQty.Value)
        ElseIf sender.name = tQty.Name Then
            tTotal.Text = (tBaru.Value * tQty.Value)
        End If
        ' Qtyl and Qtyb hold the old and new buy prices. The averaged cost is (old × stock + new ×
        ' qty) / (stock + qty); for example (100000×4 + 110000×1) / 5 = 102000.
        Dim Qtyl As Integer = tLama.Value
        Dim Qtyb As Integer = tBaru.Value
        Dim Stok As Integer = tStok.Value
        Dim Qty As Integer = tQty.Value
        Dim hargaQtyl As Int64 = CLng(Qtyl) * Stok
        Dim hargaQtyb As Int64 = CLng(Qtyb) * Qty
        Dim TotalQty As Integer = Stok + Qty
        Me.tMarkup.Text = FormatNumber((hargaQtyl + hargaQtyb) / TotalQty, 0)
        ' When stock and qty are both zero the division is 0/0, and this check then shows the new
        ' price.
        If Me.tMarkup.Text = "NaN" Then Me.tMarkup.Text = tBaru.Text
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If tQty.Value = 0 Then
            MsgBox("Masukkan Stok", MsgBoxStyle.Exclamation, "Data Tidak Lengkap")
            Exit Sub
        End If
        With frmTambahBeli
            Dim dr01 As DataRow
            ' When editing, this product's serials in dtSNList are replaced as a whole: the old
            ' entries are deleted first, then every scanned one is added back.
            For Each dr01 In .dtSNList.Select("id_produk='" & idProduk & "'")
                If editb Then dr01.Delete()
            Next

            ' Iterating the table rows rather than the view means serials hidden by the tCari
            ' filter are still saved.
            For Each dr As DataRow In DGVSN.DataSource.rows
                .dtSNList.Rows.Add(dr.Item("sn"), idProduk)
            Next

        End With
        If editb Then
            ' Assumes the index of the current listDGV row matches the row position in dtList.
            With frmTambahBeli.dtList.Rows(frmTambahBeli.listDGV.CurrentRow.Index)
                .Item("markup") = Me.cxMarkup.Checked
                .Item("qty") = Me.tQty.Value
                .Item("subtotal") = Me.tTotal.Value
                .Item("beli") = Me.tBaru.Value
                .Item("harga") = Me.tJual.Value
                frmTambahBeli.hitung()
                Me.Close()
            End With
        Else
            simpan()
        End If

    End Sub

    ''' <summary>
    ''' If the product is already listed, qty is added to that row and subtotal is recomputed from
    ''' that row's own beli. For example, 2 + 3 at 50000 gives 250000, and tBaru is ignored.
    ''' Otherwise a new row is appended with the next row number and the markup box as ticked.
    ''' </summary>
    Public Sub simpan()
        Dim x As Integer

        With frmTambahBeli.dtList
            For x = 0 To .Rows.Count - 1
                If idProduk = .Rows(x)("id_produk") Then
                    .Rows(x).Item("qty") = Nomer(tQty.Value) + Nomer(.Rows(x)("qty"))
                    ' Must follow the qty update so the subtotal uses the summed quantity.
                    .Rows(x).Item("subtotal") = Nomer(.Rows(x)("beli")) * Nomer(.Rows(x)("qty"))
                    frmTambahBeli.listDGV.setBaris(x)
                    GoTo lewat
                End If
            Next
            .Rows.Add(idProduk, .Rows.Count + 1, NamaProduk, cxMarkup.Checked, tLama.Value, tBaru.Value, tJual.Value, tQty.Value, tTotal.Value)
            frmTambahBeli.listDGV.setBaris(.Rows.Count - 1)
lewat:
            frmTambahBeli.FILTERSN()
            frmTambahBeli.hitung()
            frmTambahBeli.tCari.Text = ""
            Me.Close()
        End With
    End Sub

    Dim idProduk As String
    Dim NamaProduk As String
    Dim HargaPokok As Int64
    Dim HargaJual As Int64
    Dim Qty As Int64
    Dim Disc As Int64
    Dim Stok As Int64
    Dim SubTotal As Int64

    ''' <summary>
    ''' Must run before an add-mode show, since simpan and bSimpan rely on idProduk and NamaProduk;
    ''' the id is taken from the first cell.
    ''' </summary>
    Public Sub kosongkan(ByVal dr As DataGridViewRow)
        With dr
            idProduk = .Cells(0).Value
            NamaProduk = .Cells("nama_produk").Value
            HargaPokok = .Cells("harga_pokok").Value
            HargaJual = .Cells("harga_jual").Value
            Stok = .Cells("stok").Value
            Disc = 0
        End With
    End Sub

    Private Sub tQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tNama.KeyDown, tQty.KeyDown, tJual.KeyDown
        ' Enter in tQty saves; every other key, and every key in the other boxes, goes to
        ' KeyDownMove.
        If sender.name = tQty.Name And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        KeyDownMove(sender, e, False)
    End Sub

    ''' <summary>
    ''' Starts a new empty serial list, discarding earlier scans. In serial mode qty starts at 0
    ''' because it counts the scanned serials.
    ''' </summary>
    Sub LoadSN()
        dt = New DataTable
        dt.Columns.Add("sn")
        Me.DGVSN.DataSource = dt
        cSN.Checked = dr2.Cells("csn").Value
        If cSN.Checked Then Me.tQty.Text = 0
    End Sub

    ''' <summary>
    ''' Checked widens the form to show pnSide and locks qty to the serial count; unchecked narrows
    ''' the form to hide the panel. The Try absorbs the error when dt is not yet built.
    ''' </summary>
    Private Sub CSN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cSN.CheckedChanged
        Try
            If cSN.Checked Then
                Me.Width = 728
                Me.tQty.Enabled = False
                Me.tQty.Text = dt.Rows.Count
                tSN.Focus()
            Else
                Me.tQty.Enabled = True
                Me.Width = 392
                Me.tQty.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSN.PerformClick()
        End If
    End Sub

    Private Sub BSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSN.Click
        If tSN.Text = "" Then
            MsgBox("Harap isi SN", MsgBoxStyle.Exclamation, "Kesalahan")
            tSN.Focus()
            Exit Sub
        End If

        ' A serial already recorded in tbsnproduk is dropped and the box is cleared.
        If db.CheckID("tbsnproduk", "sn", tSN.Text, "sn", "", "") Then
            tSN.Focus()
            tSN.Clear()
            Exit Sub
        End If

        If Me.DGVSN.Check("sn", tSN.Text) Then
            MsgBox(tSN.Text & " sudah dimasukkan", MsgBoxStyle.Exclamation, "Kesalahan")
            Me.tSN.Focus()
            tSN.Clear()
            Exit Sub
        End If

        dt.Rows.Add(tSN.Text)
        HITUNG()
        tSN.Focus()
        tSN.Clear()
        ' Changing qty runs the TextChanged handler, which rebuilds the total and the averaged
        ' cost.
        Me.tQty.Text = dt.Rows.Count
    End Sub

    Private Sub TCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
        Try
            ' The search text goes into the filter unescaped; an invalid expression is ignored and
            ' the previous filter stays.
            dt.DefaultView.RowFilter = "sn like '%" & sender.text & "%'"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVSN.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                DGVSN.Rows.Remove(DGVSN.CurrentRow)
                ' Keeps qty equal to the serial count after removing the selected row.
                tQty.Text -= 1
                HITUNG()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Sub HITUNG()
        ' Shows visible rows over all rows, such as "2 / 5" when the search matches two of five
        ' serials.
        lInfo.Text = DGVSN.Rows.Count & " / " & dt.Rows.Count
    End Sub

    Private Sub dgvSN_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DGVSN.RowStateChanged
        HITUNG()
    End Sub

    Private Sub frmEditPilihBeli_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
