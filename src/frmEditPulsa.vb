''' <summary>
''' Renames one credit provider of tbpulsa, filled by edit from a grid row: the id travels in the
''' form's Tag, the original name in tNama.Tag for the duplicate check.
''' </summary>
Public Class frmEditPulsa
    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Sub edit(ByVal dr As DataGridViewRow)
        Me.Tag = dr.Cells("id_pulsa").Value
        tNama.Tag = dr.Cells("nama_pulsa").Value
        tNama.Text = dr.Cells("nama_pulsa").Value
        tNama.Focus()
    End Sub

    Private Sub tNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tNama.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If isEmpty(tNama) Then
            MsgBox("Harap isi nama pulsa", MsgBoxStyle.Exclamation, "Peringatan")
            tNama.Focus()
            Exit Sub
        End If
        With db
            ' A True result from CheckID stops the save with nothing written.
            If .CheckID("tbpulsa", "nama_pulsa", tNama.Text, "nama_pulsa", tNama.Tag, "") Then Exit Sub
            .ExecuteReaderWithValues("update tbpulsa set nama_pulsa=@p0 where id_pulsa=@p1", tNama.Text, Me.Tag)
        End With

        ' Reloads the list, reselects this provider and reapplies the nominal filter.
        frmPulsaMulti.Tampil()
        frmPulsaMulti.dgvPulsa.SetBarisX(Me.Tag)
        frmPulsaMulti.FilterNominal()
        Me.Close()
    End Sub
End Class
