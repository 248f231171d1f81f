''' <summary>
''' Confirms the sale of one denomination. frmJualPulsa.Pilih fills the boxes: Tag is the id_pulsa,
''' tJual the sell price and tJual.Tag the typed cost. bSimpan adds a "#Pulsa" & id_pulsa line to
''' frmTambahJual.dtList, whose Simpan deducts that cost (modal) from tbpulsa.saldo.
''' </summary>
Public Class frmKetPulsa

    Private Sub frmKetPulsa_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tNomer.Focus()
    End Sub

    Private Sub tNomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tNomer.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If isEmpty(tNomer) Then
            MsgBox("Harap isi nomer tujuan", MsgBoxStyle.Exclamation, "Peringatan")
            tNomer.Focus()
            Exit Sub
        End If
        With frmTambahJual.dtList
            ' frmTambahJual.LoadData order: id_produk, no, nama_produk, modal, harga, qty,
            ' disc_(rp), subtotal, level.
            .Rows.Add("#Pulsa" & Tag, .Rows.Count + 1, tNama.Text & " " & tNominal.Text & " " & tNomer.Text, tJual.Tag, tJual.Value, 1, 0, tTotal.Value, 0)
            frmTambahJual.listDGV.setBaris(.Rows.Count - 1)
        End With
        frmTambahJual.hitung()
        ' Back to the cart: this dialog and the denomination list both close.
        Me.Close()
        frmJualPulsa.Close()
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
End Class
