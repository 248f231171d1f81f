Public Class frmEditPilihKeluar
    ''' <summary>
    ''' Copies the chosen grid row into the boxes. Because of On Error Resume Next, any assignment
    ''' that throws (for example, when no product row matches) is skipped and that box keeps its old
    ''' text.
    ''' </summary>
    Public Sub edit(ByVal dr As DataGridViewRow)
        On Error Resume Next
        With dr
            tNama.Text = .Cells("nama_produk").Value
            tKeluar.Text = .Cells("harga").Value
            tQty.Text = .Cells("qty").Value
            ' Stock comes from the first row in frmTambahKeluar's grid data whose id_produk
            ' matches this line.
            tStok.Text = frmTambahKeluar.DGV.DataSource.Select("id_produk='" & .Cells("id_produk").Value & "'")(0)("stok")
            tDiskon.Text = .Cells("disc_(rp)").Value
            tTotal.Text = .Cells("subtotal").Value
        End With
    End Sub

    Private Sub frmEditPilihKeluar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Each time the form is shown, quantity gets focus so it can be typed straight away.
            Me.tQty.Focus()
        End If
    End Sub

    Private Sub tDiskon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tDiskon.KeyDown, tQty.KeyDown
        'untuk tombol down
        If sender.name = Me.tQty.Name And e.KeyCode = Keys.Enter Then
            Me.bSimpan.PerformClick()
            e.Handled = True
        Else
            KeyDownMove(sender, e, False)
        End If
    End Sub

    Private Sub tDiskon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tDiskon.TextChanged, tQty.TextChanged
        ' Only the focused box's own edits recalculate, so the Text assignments in edit keep the
        ' stored subtotal. The discount applies per unit: price 100000, discount 5000, qty 3 gives
        ' 285000.
        If sender.focused Then
            Me.tTotal.Text = (tKeluar.Value - tDiskon.Value) * tQty.Value
        End If
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        ' With stock 2 and qty 5, the prompt shows a shortfall of 3. Answering No cancels the
        ' save.
        If Val(tStok.Value) < Val(tQty.Value) Then
            If MsgBox("Sisa stok tinggal : " & tStok.Value & vbCr & "Kurang : " & tQty.Value - tStok.Value & vbCr & "Apakah anda akan melanjutkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Stok Tidak Cukup") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' Writes back to the dtList row at listDGV's current row index, then recalculates the
        ' order with hitung before closing.
        With frmTambahKeluar.dtList.Rows(frmTambahKeluar.listDGV.CurrentRow.Index)
            .Item("disc_(rp)") = Me.tDiskon.Value
            .Item("qty") = Me.tQty.Value
            .Item("subtotal") = Me.tTotal.Value
            frmTambahKeluar.hitung()
            Me.Close()
        End With
    End Sub

End Class
