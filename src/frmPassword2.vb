Public Class frmPassword2

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Private Sub frmPassword2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Private Sub frmPassword2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PasswordBenar is reset on every load. After the form closes it is True only if bSelesai
        ' matched during this showing. Closing through Batal or the title bar leaves it False.
        PasswordBenar = False
    End Sub

    Private Sub bSelesai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSelesai.Click
        ' The typed text is encoded with TulisKode2 and compared with Log.Password, so
        ' Log.Password must hold the encoded form.
        If TulisKode2(TextBox1.Text) = Log.Password Then
            PasswordBenar = True
            Me.Close()
        Else
            MsgBox("Password salah!", MsgBoxStyle.Exclamation, "Peringatan")
            TextBox1.Clear()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSelesai.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
