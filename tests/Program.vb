Imports MySql.Data.MySqlClient

''' <summary>
''' The program as a user meets it: started once on a fresh server (its databases dropped first),
''' then logged in as the account a test needs.
''' </summary>
Friend Module Program
    Private Dimulai As Boolean

    Sub Mulai()
        If Dimulai Then Exit Sub
        Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root")
            c.Open()
            For Each nama In {"_dbutama", "_dbsetting", "_dblisensi"}
                Call New MySqlCommand("drop database if exists `" & IdAplikasi & nama & "`", c).ExecuteNonQuery()
            Next
        End Using
        Jalan(Sub()
                  Forms.frmLogin.Show()
                  Tunggu(Function() Forms.frmAktivasi.Visible)
                  Forms.frmAktivasi.bBatal.PerformClick()
              End Sub)
        Dimulai = True
    End Sub

    ''' <summary>
    ''' Logs out when needed and logs in; True when frmMain shows.
    ''' </summary>
    Function Masuk(Optional ByVal user As String = "superadmin", Optional ByVal pass As String = "admin") As Boolean
        Mulai()
        Dim berhasil As Boolean
        Jalan(Sub()
                  With Forms
                      If .frmMain.Visible Then
                          Jawaban.Enqueue(DialogResult.Yes)
                          .frmMain.mnLogOut.PerformClick()
                      End If
                      .frmLogin.tUser.Text = user
                      .frmLogin.tPass.Text = pass
                      .frmLogin.bMasuk.PerformClick()
                      berhasil = .frmMain.Visible
                      ' The side menu follows the user's rights on the status bar's next tick.
                      Dim menu = {"Master", "Transaksi", "Laporan", "Alat", "Pengaturan"}
                      If berhasil Then Tunggu(Function() menu.All(Function(m) .frmMain.menuside.Controls("mn" & m).Visible = Leveling.Status("menu_" & m)))
                  End With
              End Sub)
        Return berhasil
    End Function
End Module
