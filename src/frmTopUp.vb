Imports MySql.Data.MySqlClient
''' <summary>
''' Tops up one provider's balance. frmJualPulsa.Pilih fills tNama (Text the provider, Tag its
''' id_pulsa) and tSaldo. bSimpan raises tbpulsa.saldo by tJumlah, records the top-up in
''' tbriwayatpulsa and reloads frmJualPulsa.
''' </summary>
Public Class frmTopUp

    Private Sub frmTopUp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tJumlah.Focus()
    End Sub

    Private Sub tJumlah_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If Nomer(tJumlah.Value) <= 0 Then
            MsgBox("Harap isi jumlah top up", MsgBoxStyle.Exclamation, "Peringatan")
            tJumlah.Focus()
            Exit Sub
        End If
        ' Same statements as a sale's deduction (frmTambahJual.Simpan), with the amount in the
        ' "in" column of tbriwayatpulsa: id, date, time, id_pulsa, text, in, out, operator.
        Dim tr As MySqlTransaction = Nothing
        Try
            db.Connect()
            db.Connection.ChangeDatabase(db.Database)
            tr = db.Connection.BeginTransaction
            Dim cmd As New MySqlCommand("update tbpulsa set saldo=saldo+@jumlah where id_pulsa=@id;" & _
                                        "INSERT INTO tbriwayatpulsa VALUES(NULL,CURDATE(),CURTIME(),@id,'Top Up',@jumlah,0,@operator);", db.Connection, tr)
            cmd.Parameters.AddWithValue("@jumlah", Nomer(tJumlah.Value))
            cmd.Parameters.AddWithValue("@id", tNama.Tag)
            cmd.Parameters.AddWithValue("@operator", Log.Username)
            cmd.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
            Exit Sub
        End Try
        frmJualPulsa.Tampil()
        frmJualPulsa.dgv.SetBarisX(tNama.Tag)
        Me.Close()
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
End Class
