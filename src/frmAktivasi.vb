''' <summary>
''' Registration and activation: shows this PC's registration number and takes the shop's name and
''' address with the three parts of the activation code. Only a code that SubmitAktifasi accepts
''' stores the licence as ACTIVE; anything else is refused and the trial goes on.
''' </summary>
Public Class frmAktivasi
    Private Sub frmAktivasi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tRegistrasi.Text = StrSplit(GetRegistrasi(IdAktifasi))
        tNama.Text = Lisensi.NamaUsaha
        tAlamat.Text = Lisensi.AlamatUsaha
    End Sub

    Private Sub bAktifkan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAktifkan.Click
        If Trim(tNama.Text) = "" Or Trim(tAlamat.Text) = "" Then
            MsgBox("Harap isi nama dan alamat usaha", MsgBoxStyle.Exclamation, "Data Belum Lengkap")
            Exit Sub
        End If
        Dim benar As Boolean = False
        Try
            benar = SubmitAktifasi(tKode1.Text, tKode2.Text, tKode3.Text, IdAktifasi)
        Catch ex As Exception
        End Try
        If Not benar Then
            MsgBox("Kode aktifasi salah!", MsgBoxStyle.Exclamation, "Aktifasi")
            tKode1.Focus()
            Exit Sub
        End If
        With dblisensi
            .ExecuteReaderWithValues("update tblisensi set nama_usaha=@p0,alamat_usaha=@p1,status=@p2", TulisKode(tNama.Text), TulisKode(tAlamat.Text), TulisKode("ACTIVE"))
            .ExecuteReaderWithValues("delete from tbprofil;insert into tbprofil (nama_toko,alamat,telp) values (@p0,@p1,@p2)", tNama.Text, tAlamat.Text, Setting.Profil.Telepon)
            .Reader.Close()
        End With
        Lisensi.NamaUsaha = tNama.Text
        Lisensi.AlamatUsaha = tAlamat.Text
        Lisensi.Status = "AKTIF"
        FirstUse = False
        MsgBox("Aktifasi berhasil", MsgBoxStyle.Information, "Aktifasi")
        Me.Close()
    End Sub

    Private Sub bBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Private Sub tNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tNama.KeyDown, tAlamat.KeyDown, tKode1.KeyDown, tKode2.KeyDown, tKode3.KeyDown
        KeyDownMove(sender, e, False)
    End Sub
End Class
