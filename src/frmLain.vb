''' <summary>
''' A line typed by hand ("#Lain") for the cart of its owner, frmTambahJual or frmTambahKeluar (both
''' show it through ShowForm, which sets Owner). Kosongkan prepares a new line and edit loads an
''' existing one; bSimpan adds or overwrites the line in the owner's dtList and calls its hitung.
''' </summary>
Public Class frmLain
    ''' <summary>
    ''' dtList index of the line being edited, or -1 for a new line.
    ''' </summary>
    Dim baris As Integer = -1

    Sub Kosongkan()
        baris = -1
        tNama.Clear()
        tModal.Text = 0
        tJual.Text = 0
        tQty.Text = 1
        tDiskon.Text = 0
    End Sub

    ''' <summary>
    ''' Loads a cart row; grid row i is dtList row i in both owners (their columns are unsortable).
    ''' </summary>
    Sub edit(ByVal dr As DataGridViewRow)
        baris = dr.Index
        With dr
            tNama.Text = .Cells("nama_produk").Value
            tModal.Text = .Cells("modal").Value
            tJual.Text = .Cells("harga").Value
            tQty.Text = .Cells("qty").Value
            tDiskon.Text = .Cells("disc_(rp)").Value
        End With
    End Sub

    Private Sub frmLain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tNama.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves to the next box and saves from the last one, the discount.
    ''' </summary>
    Private Sub tNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tNama.KeyDown, tModal.KeyDown, tJual.KeyDown, tQty.KeyDown, tDiskon.KeyDown
        If sender.name = tDiskon.Name And e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        Else
            KeyDownMove(sender, e, False)
        End If
    End Sub

    ''' <summary>
    ''' The discount is per unit as in the owners: (price - discount) x qty.
    ''' </summary>
    Private Sub tJual_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tJual.TextChanged, tQty.TextChanged, tDiskon.TextChanged
        tTotal.Text = (tJual.Value - tDiskon.Value) * tQty.Value
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If isEmpty(tNama) Then
            MsgBox("Harap isi keterangan", MsgBoxStyle.Exclamation, "Peringatan")
            tNama.Focus()
            Exit Sub
        End If
        Dim jual As Boolean = TypeOf Owner Is frmTambahJual
        Dim dt As DataTable = If(jual, CType(Owner, frmTambahJual).dtList, CType(Owner, frmTambahKeluar).dtList)
        Dim g As CustomDatagrid = If(jual, CType(Owner, frmTambahJual).listDGV, CType(Owner, frmTambahKeluar).listDGV)
        If baris < 0 Then
            ' Column order of the owner's LoadData/Load: id_produk, no, nama_produk, modal, harga,
            ' qty, disc_(rp), subtotal, and for a sale also level.
            If jual Then
                dt.Rows.Add("#Lain", dt.Rows.Count + 1, tNama.Text, tModal.Value, tJual.Value, tQty.Value, tDiskon.Value, tTotal.Value, 0)
            Else
                dt.Rows.Add("#Lain", dt.Rows.Count + 1, tNama.Text, tModal.Value, tJual.Value, tQty.Value, tDiskon.Value, tTotal.Value)
            End If
            g.setBaris(dt.Rows.Count - 1)
        Else
            With dt.Rows(baris)
                .Item("nama_produk") = tNama.Text
                .Item("modal") = tModal.Value
                .Item("harga") = tJual.Value
                .Item("qty") = tQty.Value
                .Item("disc_(rp)") = tDiskon.Value
                .Item("subtotal") = tTotal.Value
            End With
        End If
        If jual Then CType(Owner, frmTambahJual).hitung() Else CType(Owner, frmTambahKeluar).hitung()
        Me.Close()
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
End Class
