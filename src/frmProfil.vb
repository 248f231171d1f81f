Imports System.IO
Public Class frmProfil


    Private Sub frmProfil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills the fields from two sources: name and address come from Lisensi into text boxes
    ''' disabled in the designer, while phone, description and banner come from Setting.Profil.
    ''' </summary>
    Sub Tampil()
        tnama.Text = Lisensi.NamaUsaha
        talamat.Text = Lisensi.AlamatUsaha
        ttelp.Text = Setting.Profil.Telepon
        tketerangan.Text = Setting.Profil.Keterangan
        banner.Image = Setting.Profil.Banner
    End Sub
    ''' <summary>
    ''' Reloads the fields every time the form becomes visible, so they show the current values,
    ''' then passes frmPengaturan.mnProfil to SelectMenu.
    ''' </summary>
    Private Sub frmProfil_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Me.Tampil()
            SelectMenu(frmPengaturan.mnProfil)
        End If
    End Sub

    Private Sub banner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles banner.Click
        Dim diag As New OpenFileDialog
        diag.FileName = ""
        diag.Filter = "JPG/JPEG(*.jpg)|*.jpg"
        diag.ShowDialog()
        ' FileName is set to an empty string beforehand, so a cancelled dialog leaves it empty and
        ' nothing changes.
        If diag.FileName = "" Then Exit Sub

        Try
            ' Overwrites banner.jpg beside the executable, but the displayed image is loaded from
            ' the chosen file; any failure is reported to the user.
            My.Computer.FileSystem.CopyFile(diag.FileName, Path.GetDirectoryName(Application.ExecutablePath) & "\banner.jpg", True)
            Setting.Profil.Banner = GetImage(diag.FileName)
            Tampil()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Profil")
        End Try
    End Sub

    Private Sub tketerangan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tketerangan.Leave, ttelp.Leave
    End Sub

    Private Sub BtnClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseChild()
    End Sub

    Private Sub ttelp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttelp.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only description and phone are stored; name and address are not editable here.
        Setting.Profil.Keterangan = tketerangan.Text
        Setting.Profil.Telepon = ttelp.Text

        MsgBox("Berhasil disimpan", MsgBoxStyle.Information, "Profil")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the activation form via ShowForm with frmMain and True.
        ShowForm(frmAktivasi, frmMain, True)
    End Sub
End Class
