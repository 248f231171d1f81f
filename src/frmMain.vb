Public Class frmMain
    ''' <summary>
    ''' Closing this window is redirected: frmLogin is closed instead, and e.Cancel = True keeps
    ''' frmMain itself from closing here.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmLogin.Close()
        e.Cancel = True
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainKey(Me)
        Me.Text = NamaAplikasi
        Me.Icon = My.Resources.icon
        SetTips()
    End Sub

    Dim ToolTips As New ToolTip 'Membuat Tooltip
    Public ttl As New clsMove
    ''' <summary>
    ''' Optional control shown and hidden together with menuside by Nav_Click; it may be Nothing.
    ''' </summary>
    Public menulain As Control


    Sub SetTips()
        ToolTips.SetToolTip(Nav, "Menampilkan / menyembunyikan menu")
    End Sub

    ''' <summary>
    ''' Inverts the side menu's visibility and swaps the Nav picture to match the new state.
    ''' </summary>
    Private Sub Nav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nav.Click, Nav.DoubleClick
        Dim x As Boolean = Not menuside.Visible
        menuside.Visible = x
        ' When menulain is Nothing the exception is caught and ignored, so menuside still toggles.
        Try
            menulain.Visible = x
        Catch ex As Exception

        End Try
        With Nav
            ' ErrorImage and InitialImage serve as the two Nav icons: ErrorImage while the menu
            ' shows, InitialImage while it is hidden.
            If menuside.Visible = True Then
                .BackgroundImage = .ErrorImage
            Else
                .BackgroundImage = .InitialImage
            End If
        End With
    End Sub

    Private Sub MnLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLogOut.Click
        ' Only a Yes answer logs out; No leaves everything as it is.
        If MsgBox("Anda Yakin?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Log Out") = MsgBoxResult.No Then
        Else
            ' Hides rather than closes, since FormClosing would close frmLogin; the login fields
            ' are cleared before it is shown again.
            Me.Hide()
            frmLogin.tUser.Text = ""
            frmLogin.tPass.Text = ""
            frmLogin.Show()
        End If
    End Sub

    Private Sub frmMain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Runs each time the form is shown, so after logging back in the title uses NamaAplikasi
        ' instead of the designer text.
        If Me.Visible = True Then
            judul.Text = "Selamat Datang di " & NamaAplikasi
        Else
        End If

    End Sub

    ''' <summary>
    ''' Every menu button opens its screen through OpenChild, passing itself as sender.
    ''' </summary>
    Private Sub mnPengaturan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPengaturan.Click
        OpenChild(frmPengaturan, sender)
    End Sub

    Private Sub mnMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMaster.Click
        OpenChild(frmMaster, sender)
    End Sub

    Private Sub mnTransaksi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnTransaksi.Click
        OpenChild(frmTransaksi, sender)
    End Sub

    Private Sub mnLaporan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLaporan.Click
        OpenChild(frmLaporan, sender)

    End Sub

    Private Sub mnAlat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAlat.Click
        OpenChild(frmAlat, sender)
    End Sub
End Class
