''' <summary>
''' The main form. Loading it starts the server, settings and database, the licence and the
''' configuration; a right username and password hide it and show frmMain. Closing it ends the
''' program. The database box chooses, creates or deletes the shop's database behind the
''' superadmin's password (frmInputPassword).
''' </summary>
Public Class frmLogin
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.icon
        Me.Text = NamaAplikasi
        Start()
        SetLisensi()
        Konfig = New clsConfig
        RefreshDB()
    End Sub

    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A shop that never saved its profile is led to the registration first.
        If FirstUse Then ShowForm(frmAktivasi, Me, True)
    End Sub

    Private Sub bMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMasuk.Click
        If tUser.Text = "" Or tPass.Text = "" Then
            MsgBox("Harap isi username dan password", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            If tUser.Text = "" Then tUser.Focus() Else tPass.Focus()
            Exit Sub
        End If
        Dim dt As New DataTable
        dt.Load(db.ExecuteReaderWithValues("select * from tbadmin where binary(username)=@p0", tUser.Text))
        If dt.Rows.Count = 0 OrElse dt.Rows(0)("password") <> TulisKode2(tPass.Text) Then
            MsgBox("Username atau password salah", MsgBoxStyle.Exclamation, "Gagal Masuk")
            tPass.Clear()
            tPass.Focus()
            Exit Sub
        End If
        With Log
            .Username = dt.Rows(0)("username")
            .Password = dt.Rows(0)("password")
            .Level = dt.Rows(0)("level")
            .LogTime = Format(Now, "dd/MM/yyyy HH:mm")
        End With
        Leveling.CekLevel()
        CloseChild()
        Me.Hide()
        frmMain.Show()
    End Sub

    Private Sub bKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bKeluar.Click
        Me.Close()
    End Sub

    Private Sub tUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tUser.KeyDown, tServer.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub tPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tPass.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            bMasuk.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Lists the shop's databases on the server and shows the one in use; a database that is gone
    ''' (deleted) is made anew.
    ''' </summary>
    Sub RefreshDB()
        If Not db.CheckDatabase(Setting.Database.CurrentDatabase) Then ConnectDatabase()
        cDatabase.Items.Clear()
        For Each r As DataRow In db.GetDatabases.Rows
            Dim nama As String = GetDbName(r(0))
            If nama <> r(0) And Not {"dbsetting", "dblisensi"}.Contains(LCase(nama)) Then cDatabase.Items.Add(nama)
        Next
        tServer.Text = Setting.Database.CurrentServer
        cDatabase.Text = GetDbName(Setting.Database.CurrentDatabase)
    End Sub

    ''' <summary>
    ''' Called by frmInputPassword once the superadmin confirmed the choice: the server and database
    ''' typed or chosen become the ones in use; a new name creates the database.
    ''' </summary>
    Sub PilihDB()
        Setting.Database.CurrentServer = tServer.Text
        Setting.Database.CurrentDatabase = IdAplikasi & "_" & cDatabase.Text
        ConnectDatabase()
        Konfig = New clsConfig
        RefreshDB()
    End Sub

    Private Sub bPilih_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPilih.Click, bHapus.Click
        If Trim(cDatabase.Text) = "" Or Trim(tServer.Text) = "" Then
            MsgBox("Harap isi server dan database", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            Exit Sub
        End If
        frmInputPassword.Perintah = IIf(sender Is bHapus, "hapus", "pilih")
        ShowForm(frmInputPassword, Me, True)
    End Sub
End Class
