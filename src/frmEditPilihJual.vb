''' <summary>
''' Edits one sale line for the sale form frmTambahJual. Either tambah or edit must run before the
''' form is shown: each loads a row and sets dr2, the product row whose stock and price columns the
''' level and wholesale lookups read. Changing price, discount or quantity in a focused box
''' recomputes the total as (price − discount) × qty. The save button warns on short stock, then
''' writes into frmTambahJual.dtList, calls hitung and closes.
''' </summary>
Public Class frmEditPilihJual
    ''' <summary>
    ''' Set True only by tambah; bSimpan_Click uses it to pick merge-or-add over overwriting the
    ''' current line.
    ''' </summary>
    Dim btambah As Boolean
    Dim dr2 As DataGridViewRow
    Sub tambah(ByVal dr As DataGridViewRow)
        ' Any failing cell read, such as a missing column, is skipped and the field keeps its old
        ' value.
        On Error Resume Next
        dr2 = dr
        With dr
            btambah = True
            tNama.Text = .Cells("nama_produk").Value
            tNama.Tag = .Cells("id_produk").Value
            ' The cost price rides in tJual.Tag until it is copied into a new line.
            tJual.Tag = .Cells("harga_pokok").Value
            tStok.Text = .Cells("stok").Value
            cLevel_SelectedIndexChanged(cLevel, EventArgs.Empty)
            tQty.Text = 1
            tTotal.Text = (tJual.Value - tDiskon.Value) * tQty.Value
        End With
    End Sub
    Sub edit(ByVal dr As DataGridViewRow)
        On Error Resume Next
        With dr
            ' The product grid is filtered to this id and its CurrentRow is taken as dr2, so stock
            ' and level prices come from the product, not the sale line.
            frmTambahJual.DGV.Filter("id_produk='" & .Cells("id_produk").Value & "'")
            dr2 = frmTambahJual.DGV.CurrentRow
            tNama.Text = .Cells("nama_produk").Value
            tQty.Text = .Cells("qty").Value
            ' When the index changes, cLevel_SelectedIndexChanged runs, reloading tJual from dr2
            ' and recomputing tTotal; the line's stored price is then put back.
            cLevel.SelectedIndex = .Cells("level").Value
            tJual.Text = .Cells("harga").Value
            tStok.Text = dr2.Cells("stok").Value
            tDiskon.Text = .Cells("disc_(rp)").Value
            tTotal.Text = .Cells("subtotal").Value
        End With

    End Sub
    
    Private Sub frmEditPilihJual_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Quantity gets focus on every showing, so Enter there saves at once.
        If Me.Visible Then tQty.Focus()
    End Sub

    Private Sub tDiskon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tQty.KeyDown, tDiskon.KeyDown, tJual.KeyDown
        ' Enter saves only from the quantity box; other keys and boxes go to KeyDownMove.
        If sender.name = tQty.Name And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        Else
            KeyDownMove(sender, e, False)
        End If
    End Sub

    Private Sub tDiskon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDiskon.TextChanged, tJual.TextChanged, tQty.TextChanged
        ' The total is recomputed only when the sender has focus, so values set in tambah or edit
        ' keep their loaded subtotal; e.g. 50000, 2000 and 3 give 144000.
        If sender.NAME = tQty.Name And cLevel.SelectedIndex = 0 And frmTambahJual.grosir Then tJual.Text = frmTambahJual.CekGrosir(tQty.Value, dr2)
        If sender.focused Then tTotal.Text = (tJual.Value - tDiskon.Value) * tQty.Value
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        ' E.g. stock 2 and quantity 5 show a shortfall of 3; answering No keeps the form open.
        If Val(tStok.Value) < Val(tQty.Value) Then
            If MsgBox("Sisa stok tinggal : " & tStok.Value & _
                       vbCr & "Kurang : " & tQty.Value - tStok.Value & vbCr & _
                       "Apakah anda akan melanjutkan?", _
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Stok Tidak Cukup") = MsgBoxResult.No Then Exit Sub
        End If
        If btambah = True Then
            With frmTambahJual.dtList
                Dim tmp As String = tNama.Tag, i As Integer
                For i = 0 To .Rows.Count - 1
                    ' The first line with the same product id absorbs the new entry, and its price
                    ' is re-checked against the merged quantity.
                    If tmp = .Rows(i).Item("id_produk") Then
                        .Rows(i).Item("level") = cLevel.SelectedIndex
                        .Rows(i).Item("qty") = tQty.Value + Nomer(.Rows(i).Item("qty"))
                        If cLevel.SelectedIndex = 0 And frmTambahJual.grosir Then
                            .Rows(i).Item("HARGA") = frmTambahJual.CekGrosir(.Rows(i).Item("qty"), dr2)
                        Else
                            .Rows(i).Item("HARGA") = tJual.Value
                        End If
                        ' Per-unit discounts are averaged over the merged quantity: 1000 on 2 existing
                        ' units plus 500 on 2 new gives 750.
                        If Nomer(.Rows(i).Item("qty")) <> 0 Then .Rows(i).Item("disc_(rp)") = (tDiskon.Value * tQty.Value + Nomer(.Rows(i).Item("disc_(rp)")) * (Nomer(.Rows(i).Item("qty")) - tQty.Value)) / Nomer(.Rows(i).Item("qty"))
                        ' E.g. (50000 − 750) × 4 = 197000.
                        .Rows(i).Item("subtotal") = Nomer(Nomer(.Rows(i).Item("harga")) - Nomer(.Rows(i).Item("disc_(RP)"))) * Nomer(.Rows(i).Item("qty"))
                        frmTambahJual.listDGV.setBaris(i)
                        ' Jumping past Rows.Add keeps a repeated product on one line.
                        GoTo selesai
                    End If
                Next
                ' Values follow dtList's column order; the second is the line number, Count + 1.
                .Rows.Add(tmp, .Rows.Count + 1, tNama.Text, tJual.Tag, tJual.Value, tQty.Value, tDiskon.Value, tTotal.Value, cLevel.SelectedIndex)
                frmTambahJual.listDGV.setBaris(.Rows.Count - 1)
selesai:        frmTambahJual.hitung()
                frmTambahJual.tCari.Text = ""
                Me.Close()
            End With
        Else
            ' Edit mode replaces quantity and discount instead of adding to them.
            With frmTambahJual.dtList.Rows(frmTambahJual.listDGV.CurrentRow.Index)
                .Item("level") = cLevel.SelectedIndex
                If cLevel.SelectedIndex = 0 And frmTambahJual.grosir Then
                    .Item("HARGA") = frmTambahJual.CekGrosir(tQty.Value, dr2)
                Else
                    .Item("HARGA") = tJual.Value
                End If
                .Item("disc_(rp)") = tDiskon.Value
                .Item("qty") = tQty.Value
                .Item("subtotal") = Nomer(Nomer(.Item("harga")) - Nomer(.Item("disc_(RP)"))) * Nomer(.Item("qty"))
                frmTambahJual.hitung()
                Me.Close()
            End With
        End If
    End Sub

    Private Sub frmEditPilihJual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tJual.ReadOnly = Not Konfig.EditHargaJual
        ' ShowForm disables frmTambahJual (so its cLevel reads as disabled) before this loads.
        cLevel.Enabled = frmTambahJual.grosir
    End Sub

    Private Sub cLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cLevel.SelectedIndexChanged
        Dim hargaJual As Double, lv As Integer
        ' Level n reads harga_grosir_n; a zero or negative price steps down a level, e.g. level 2
        ' at 0 with level 1 at 45000 gives 45000, and a throwing lookup falls back to harga_jual.
        If cLevel.SelectedIndex <= 0 Then
            hargaJual = dr2.Cells("harga_jual").Value
        Else : hargaJual = dr2.Cells("harga_grosir_" & cLevel.SelectedIndex).Value
            lv = cLevel.SelectedIndex
            While hargaJual <= 0
                lv -= 1
                Try
                    hargaJual = dr2.Cells("harga_grosir_" & lv).Value
                Catch ex As Exception
                    hargaJual = dr2.Cells("harga_jual").Value
                    Exit While
                End Try
            End While
        End If
        tJual.Text = hargaJual
        tTotal.Text = (tJual.Value - tDiskon.Value) * tQty.Value
    End Sub
End Class
