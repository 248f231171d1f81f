''' <summary>
''' Edits one row of tbVendor, filled by edit from a grid row. The original vendor name is kept in
''' tVendor.Tag: it is the update key, the fallback text and, on request, the name that products
''' are renamed from.
''' </summary>
Public Class frmEditVendor
    Private Sub BBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Sub edit(ByVal dr As DataGridViewRow)
        With dr
            tVendor.Tag = .Cells("vendor").Value
            tVendor.Text = .Cells("vendor").Value
            tKet.Text = .Cells("keterangan").Value
            tVendor.Focus()
        End With
    End Sub

    Private Sub TKet_KeyDown(sender As Object, e As KeyEventArgs) Handles tKet.KeyDown, tVendor.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    ''' <summary>
    ''' If the name box is left empty, it reverts to the original name stored in Tag.
    ''' </summary>
    Private Sub tVendor_Leave(sender As Object, e As EventArgs) Handles tVendor.Leave
        If tVendor.Text = "" Then
            tVendor.Text = tVendor.Tag
        End If
    End Sub

    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        If tVendor.Text = "" Then MsgBox("Harap isi Vendor") : tVendor.Focus() : Exit Sub
        Dim sVendor As String = tVendor.Text

        With db
            ' When CheckID returns True, another vendor has this name and nothing is written.
            If .CheckID("tbVendor", "vendor", sVendor, "vendor", tVendor.Tag, "") = True Then
                Exit Sub
            End If

            ' The row is matched by the old name in Tag, so renaming still finds it.
            .ExecuteReaderWithValues("update tbvendor set vendor=@p0,keterangan=@p1 where vendor=@p2", sVendor, tKet.Text, tVendor.Tag)
            ' Products are renamed after the vendor row, matched by the old name.
            If MsgBox("Ganti vendor menjadi '" & sVendor & "' dari setiap produk dengan vendor '" & tVendor.Tag & "' ?", vbYesNo + vbQuestion, "Edit Vendor") = vbYes Then
                .ExecuteReaderWithValues("update tbproduk set vendor=@p0 where vendor=@p1", sVendor, tVendor.Tag)
            End If
        End With

        ' Reload the list first, then select the edited row by its new name.
        frmVendor.Tampil()
        frmVendor.dgv.SetBarisX(sVendor)
        Me.Close()
    End Sub
End Class
