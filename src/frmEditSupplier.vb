Imports MySql.Data.MySqlClient

Public Class frmEditSupplier
    Private Sub BBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the row's original ID in tID.Tag; BSimpan_Click uses it as the update key and
    ''' duplicate-check reference, so this must run before saving.
    ''' </summary>
    Sub edit(dr As DataGridViewRow)
        With dr
            tID.Tag = .Cells("id_supplier").Value
            tID.Text = .Cells("id_supplier").Value
            tNama.Text = .Cells("nama_supplier").Value
            tAlamat.Text = .Cells("alamat_supplier").Value
            tTelp.Text = .Cells("telp").Value
            tKet.Text = .Cells("keterangan").Value
            tID.Focus()
        End With
    End Sub

    Private Sub TKet_KeyDown(sender As Object, e As KeyEventArgs) Handles tID.KeyDown, tNama.KeyDown, tAlamat.KeyDown, tTelp.KeyDown, tKet.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmTambahSupplier_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' A blank ID falls back to the original in Tag. For example, if "S01" is cleared and focus
    ''' leaves, the field shows "S01" again.
    ''' </summary>
    Private Sub tID_Leave(sender As Object, e As EventArgs) Handles tID.Leave
        If tID.Text = "" Then
            tID.Text = tID.Tag
        End If
    End Sub

    ''' <summary>
    ''' Name, address and phone are checked in that order and the first empty one gets focus; notes
    ''' may stay empty.
    ''' </summary>
    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        If tNama.Text = "" Then
            MsgBox("Harap isi nama supplier") : tNama.Focus() : Exit Sub
        ElseIf tAlamat.Text = "" Then
            MsgBox("Harap isi alamat supplier") : tAlamat.Focus() : Exit Sub
        ElseIf tTelp.Text = "" Then
            MsgBox("Harap isi telp supplier") : tTelp.Focus() : Exit Sub
        End If

        Dim kode As String = tID.Text

        With db
            ' A True result from CheckID ends the save before any change is queued.
            If .CheckID("tbsupplier", "id_supplier", tID.Text, "id_supplier", tID.Tag, "") Then Exit Sub

            ' The row is matched by the old ID in Tag, while kode writes the new one, so renaming
            ' "S01" to "S02" updates that same row.
            .Edit("id_supplier='" & MySqlHelper.EscapeString(Convert.ToString(tID.Tag)) & "'")
            .Items("id_supplier", kode, False)
            .Items("nama_supplier", tNama.Text, False)
            .Items("alamat_supplier", tAlamat.Text, False)
            .Items("telp", tTelp.Text, False)
            .Items("keterangan", tKet.Text, False)
            .Execute(.Update("tbsupplier"), True, True, True)

            ' The list is reloaded first, so the row can then be selected by its new ID.
            With frmSupplier.dgv
                frmSupplier.Tampil()
                .SetBarisX(kode)
            End With

            bBatal.PerformClick()
        End With
    End Sub
End Class
