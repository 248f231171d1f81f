''' <summary>
''' Adds one credit provider to tbpulsa with an opening saldo of 0 (saldo changes through top-ups
''' and sales). After each save the form is emptied and frmPulsaMulti reloads its lists.
''' </summary>
Public Class frmTambahPulsa
    Private Sub bBaru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBaru.Click
        Kosongkan()
    End Sub

    Sub Kosongkan()
        tNama.Clear()
        tNama.Focus()
    End Sub

    Private Sub frmTambahPulsa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Kosongkan()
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
        Dim nama As String = tNama.Text
        With db
            ' A True result from CheckID (the name is taken) stops the save before anything is added.
            If .CheckID("tbpulsa", "nama_pulsa", nama, "nama_pulsa", "", "") Then Exit Sub
            .ExecuteReaderWithValues("insert into tbpulsa (nama_pulsa,saldo) values (@p0,0)", nama)
        End With

        Kosongkan()
        frmPulsaMulti.Tampil()
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
End Class
