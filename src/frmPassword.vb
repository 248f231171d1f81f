Imports MySql.Data.MySqlClient

''' <summary>
''' Lets the signed-in administrator replace their password. bSimpan_Click checks the input in
''' order, stopping at the first failure and focusing that box. It then reads the administrator's
''' row and compares the encoded old entry with the stored value. Only on a match does it write the
''' encoded new password and update Log.Password. Each time the form is shown or hidden, all three
''' boxes are cleared.
''' </summary>
Public Class frmPassword

    Private Sub BtnClose1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        CloseChild()
    End Sub

    ''' <summary>
    ''' One handler shared by all three password boxes passes every key press to KeyDownMove.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tpasslama.KeyDown, tpassbaru.KeyDown, tpass2.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub bSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If tpasslama.Text = "" Then
            MsgBox("Harap masukkan password lama", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tpasslama.Focus()
            Exit Sub
        End If
        ' An empty old password is reported before this length check. A new password of three
        ' characters, for example "abc", is refused.
        If tpassbaru.Text.Length < 4 Then
            MsgBox("Password tidak boleh kurang dari 4 digit", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tpassbaru.Focus()
            Exit Sub
        End If
        ' Plain text comparison, so a change of letter case counts as a new password.
        If tpasslama.Text = tpassbaru.Text Then
            MsgBox("Password baru tidak boleh sama dengan password lama", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tpassbaru.Focus()
            Exit Sub
        End If
        If tpass2.Text <> tpassbaru.Text Then
            MsgBox("Harap ulangi password baru dengan benar", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tpass2.Focus()
            Exit Sub
        End If

        With db
            ' binary() makes the username match case-sensitive. The name is escaped before it goes
            ' into the quoted literal.
            .Reader = .ExecuteReader("select * from tbadmin where binary(username)='" & MySqlHelper.EscapeString(Log.Username) & "'", True)
            If .Reader.HasRows Then
                .Reader.Read()
                ' The old entry is encoded the same way as the stored value, so equal encoded
                ' forms mean the typed password matches.
                If .Reader("password") = TulisKode2(tpasslama.Text) Then
                    .Edit("username='" & MySqlHelper.EscapeString(Log.Username) & "'")
                    .Items("password", TulisKode2(tpassbaru.Text), False)
                    .Execute(.Update("tbadmin"), False, True, True)
                    ' Keeps the in-memory login in step with the database.
                    Log.Password = TulisKode2(tpassbaru.Text)
                    MsgBox("Password berhasil diganti", MsgBoxStyle.Information, "Ganti Password")
                    tpass2.Clear()
                    tpassbaru.Clear()
                    tpasslama.Clear()
                    .Reader.Dispose()

                Else
                    MsgBox("Password lama Salah", MsgBoxStyle.Exclamation, "Gagal Masuk")
                    tpasslama.Clear()
                    tpasslama.Focus()
                    .Reader.Dispose()
                    Exit Sub
                End If
            End If
            .Reader.Dispose()
        End With

        If db.Connection.State = ConnectionState.Closed Then
            MsgBox("Database MySql tidak terpasang dengan benar." & vbNewLine & _
                   "Silahkan hubungi kontak kami di www.dukungan.example !", MsgBoxStyle.Exclamation, "Kesalahan")
        End If

    End Sub

    Private Sub frmPassword_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        SelectMenu(frmPengaturan.mnPassword)
        tpass2.Clear()
        tpassbaru.Clear()
        tpasslama.Clear()
    End Sub

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
