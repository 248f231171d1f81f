Public Class frmTambahNominal
    Private Sub bBaru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBaru.Click
        Kosongkan()
    End Sub
    Sub Kosongkan()
        cJenis.Text = ""
        tNominal.Clear()
        tModal.Clear()
        tJual.Clear()
        cJenis.Focus()
    End Sub
    Sub RefreshJenis()
        ' Loads each type already used by the provider whose id is in tNama.Tag. Backslashes and
        ' single quotes are doubled before the id goes into the SQL text, and the WHERE clause
        ' fixes id_pulsa, so DISTINCT yields one row per type.
        cJenis.DataSource = db.GetDatatable("select distinct(jenis) ,id_pulsa from tbnominal WHERE id_pulsa='" & Replace(Replace(CStr(tNama.Tag), "\", "\\"), "'", "''") & "'")
        cJenis.DisplayMember = "jenis"
    End Sub
    Private Sub frmTambahNominal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshJenis()
    End Sub
    ''' <summary>
    ''' One shared key handler for all four inputs.
    ''' </summary>
    Private Sub cJenis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cJenis.KeyDown, tModal.KeyDown, tJual.KeyDown, tNominal.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If isEmpty(cJenis) Then
            MsgBox("Harap isi jenis", MsgBoxStyle.Exclamation, "Peringatan")
            cJenis.Focus()
            Exit Sub
        ElseIf isEmpty(tNominal) Then
            MsgBox("Harap isi nominal", MsgBoxStyle.Exclamation, "Peringatan")
            tNominal.Focus()
            Exit Sub
        End If
        With db
            ' A true result from CheckID on the nominal column stops the save before anything is
            ' added.
            If .CheckID("tbnominal", "nominal", tNominal.Text, "nominal", tNominal.Text, "") Then Exit Sub
            .Add()
            .Items("id_pulsa", tNama.Tag, False)
            .Items("nominal", tNominal.Text, False)
            .Items("jenis", cJenis.Text, False)
            ' The two prices come from the Value of the IntTextbox fields, not their Text.
            .Items("harga", tJual.Value, False)
            .Items("modal_min", tModal.Value, False)
            .Execute(.Update("tbnominal"), True, True, True)

            ' The type list is reloaded before clearing, so a newly typed type shows up for the
            ' next entry.
            RefreshJenis()
            Kosongkan()
            frmPulsaMulti.Tampil()
            ' The row is reselected after Tampil reloads the grid.
            frmPulsaMulti.dgvPulsa.SetBarisX(tNama.Tag)
            frmPulsaMulti.FilterNominal()
        End With
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

End Class
