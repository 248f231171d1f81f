''' <summary>
''' Side-menu buttons each load one page into disp and retitle the main window.
''' </summary>
Public Class frmPengaturan
    ''' <summary>
    ''' Shared helper; every menu handler passes it disp and the page form to show.
    ''' </summary>
    Dim ttl As New clsMove
    Private Sub frmPengaturan_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub frmPengaturan_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Runs on every show, so the licence check and default page reapply each time; the
        ' database button shows only when Lisensi.Status is "AKTIF".
        If Me.Visible Then
            mnDatabase.Visible = Lisensi.Status = "AKTIF"
            ' A programmatic click makes Printer the default page and sets the title through its
            ' own handler.
            mnPrinter.PerformClick()
            SelectMenu(frmMain.mnPengaturan)
        End If
    End Sub
    Private Sub mnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrinter.Click
        ttl.BukaForm(disp, frmPrinter)
        ' Built from Tag, not the current Text, so arrows don't pile up: with Tag "T", repeated
        ' clicks still give "T -> Printer".
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
    Private Sub mnAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAkun.Click
        ttl.BukaForm(disp, frmAdmin)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
    Private Sub mnProfil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnProfil.Click
        ttl.BukaForm(disp, frmProfil)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
    Private Sub mnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPassword.Click
        ttl.BukaForm(disp, frmPassword)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub

    Private Sub frmPengaturan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub mnLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLevel.Click
        ' Only this handler and the database one call SelectMenu on their own button.
        SelectMenu(mnLevel)
        ttl.BukaForm(disp, frmLevel)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub


    Private Sub mnDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDatabase.Click
        SelectMenu(mnDatabase)
        ttl.BukaForm(disp, frmDatabase)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & sender.text
    End Sub
End Class
