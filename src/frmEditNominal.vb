Imports System.Windows.Forms

''' <summary>
''' Loads one denomination from a grid row into the fields and writes edits back to tbnominal. The
''' caller must set tNama.Tag to the product id first, since RefreshJenis filters on it and the save
''' writes it to id_pulsa. edit stores the row's id_nominal in cJenis.Tag and its nominal in
''' tNominal.Tag, which bSimpan_Click needs, so edit must run before saving.
''' </summary>
Public Class frmEditNominal

    Sub RefreshJenis()
        cJenis.DataSource = db.GetDatatable("select distinct(jenis) ,id_pulsa from tbnominal WHERE id_pulsa=" & tNama.Tag)

        cJenis.DisplayMember = "jenis"
    End Sub

    Private Sub cJenis_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tModal.KeyDown, tNominal.KeyDown, tJual.KeyDown, cJenis.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Sub edit(ByVal dr As DataGridViewRow)
        Dim a = dr
        RefreshJenis()
        ' The original nominal is kept so the check at save time can tell it apart from an
        ' unchanged value.
        tNominal.Tag = a.Cells("nominal").Value
        tNominal.Text = a.Cells("nominal").Value
        cJenis.Tag = a.Cells("id_nominal").Value
        cJenis.Text = a.Cells("jenis").Value
        tModal.Text = a.Cells("modal_min").Value
        tJual.Text = a.Cells("harga").Value
        tNominal.Focus()
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If isEmpty(cJenis) Then
            MsgBox("Harap isi jenis", MsgBoxStyle.Exclamation, "Peringatan")
            cJenis.Focus()
            Exit Sub
        End If

        If isEmpty(tNominal) Then
            MsgBox("Harap isi nominal", MsgBoxStyle.Exclamation, "Peringatan")
            tNominal.Focus()
            Exit Sub
        End If

        With db
            ' A True result from CheckID stops the save with nothing written.
            If .CheckID("tbnominal", "nominal", tNominal.Text, "nominal", tNominal.Tag, "") Then Exit Sub
            .Edit("id_nominal=" & cJenis.Tag)

            .Items("id_pulsa", tNama.Tag, False)
            .Items("nominal", tNominal.Text, False)
            .Items("jenis", cJenis.Text, False)
            .Items("harga", tJual.Value, False)
            .Items("modal_min", tModal.Value, False)

            .Execute(.Update("tbnominal"), True, True, True)

            Me.RefreshJenis()

            ' Reloads the parent list, reselects this product and reapplies the nominal filter so
            ' the edit shows.
            frmPulsaMulti.Tampil()
            frmPulsaMulti.dgvPulsa.SetBarisX(tNama.Tag)
            frmPulsaMulti.FilterNominal()

            Me.Close()

        End With

    End Sub
End Class
