Imports MySql.Data.MySqlClient
Public Class frmInputPassword
    ''' <summary>
    ''' Perintah chooses what happens after a successful check. The value "hapus" exports, deletes
    ''' and refreshes the database. The value "pilih", or any other value, only closes the form. The
    ''' caller must set it before the form is shown.
    ''' </summary>
    Public Perintah As String


    Private Sub frmInputPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to L0, which reports a closed connection or else the error
        ' description.
        On Error GoTo L0
        If tUser.Text = "" Then
            MsgBox("Harap masukkan username", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tUser.Focus()
            Exit Sub
        End If
        If tpass.Text = "" Then
            MsgBox("Harap masukkan password", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            tpass.Focus()
            Exit Sub
        End If

        With db
            ' binary() makes the username match case-sensitive. Only rows whose level is
            ' superadmin are found, so an ordinary admin's name also gives Username salah.
            .Reader = .ExecuteReader("select * from tbadmin where binary(username)='" & MySqlHelper.EscapeString(tUser.Text) & "' and level='superadmin'", True)
            If .Reader.HasRows Then
                .Reader.Read()
                ' The typed password is passed through TulisKode2 before the comparison, so the
                ' password column must hold TulisKode2 output.
                If .Reader.Item("password") = TulisKode2(tpass.Text) Then
                    Select Case Perintah
                        Case "hapus"
                            MsgBox("Silahkan ekspor database terlebih dahulu!", MsgBoxStyle.Information, "Hapus Database")
                            db.ExportDatabase()
                            ' The fixed order is: export, a six-second pause, HapusDB, then
                            ' frmLogin.RefreshDB.
                            System.Threading.Thread.Sleep(6000)
                            HapusDB()
                            frmLogin.RefreshDB()
                        Case "pilih"
                            frmLogin.PilihDB()
                    End Select
                    Me.Close()
                Else
                    MsgBox("Password Salah", MsgBoxStyle.Exclamation, "Gagal Masuk")
                    tpass.Clear()
                    tpass.Focus()
                    .Reader.Dispose()
                    Exit Sub
                End If
            Else
                MsgBox("Username salah", MsgBoxStyle.Exclamation, "Gagal Masuk")
                tUser.Clear()
                tUser.Focus()
                Exit Sub
            End If
            .Reader.Dispose()
        End With
L0:
        ' L0 is also reached when the normal path ends, because no Exit Sub comes before it. A
        ' message appears if the connection is closed or if a runtime error occurred.
        If db.Connection.State = ConnectionState.Closed Then
            MsgBox("Database MySql tidak terpasang dengan benar." & vbCrLf & _
              "Silahkan hubungi kontak kami di www.galnetor.com !", MsgBoxStyle.Exclamation, "Kesalahan")
        ElseIf Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Kesalahan")
        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub tUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tUser.KeyDown, tpass.KeyDown
        KeyDownMove(sender, e, False)
    End Sub
End Class
