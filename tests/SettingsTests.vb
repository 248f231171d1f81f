' Runs the settings pages through their controls and checks the results both on screen and in the
' tables they write. Each test starts from Masuk() and runs its form work inside Jalan.
' BukaPengaturan and TambahAkun are shared steps. Names get a tick-based suffix so repeated runs
' do not collide with rows left by earlier ones. Anything a test changes outside its own new rows,
' such as Konfig.PasswordEditProduk or banner.jpg, is put back at the end.
Imports System.Drawing.Imaging
Imports System.Reflection

Public Class SettingsTests
    ''' <summary>
    ''' The menu button is passed as a function so it is read only after mnPengaturan has been
    ''' clicked, from the settings page that click showed.
    ''' </summary>
    Private Sub BukaPengaturan(ByVal menu As Func(Of Button))
        Forms.frmMain.mnPengaturan.PerformClick()
        menu().PerformClick()
    End Sub

    ''' <summary>
    ''' Writes the account directly, bypassing frmAdmin, with the password passed through TulisKode2
    ''' so that a later Masuk with the plain password can match it.
    ''' </summary>
    Private Sub TambahAkun(ByVal user As String, ByVal pass As String, ByVal level As String)
        With db
            .Add()
            .Items("username", user, False)
            .Items("password", TulisKode2(pass), False)
            .Items("level", level, False)
            .Execute(.Update("tbadmin"), False, True, True)
        End With
    End Sub

    <Fact>
    Sub AkunAddEditDelete()
        ' Mod binds tighter than &, so this is "akun" plus at most five digits, for example
        ' "akun42917".
        Dim user = "akun" & Now.Ticks Mod 100000
        Assert.True(Masuk())
        Jalan(Sub()
                  BukaPengaturan(Function() Forms.frmPengaturan.mnAkun)
                  Pesan.Clear()
                  With Forms.frmAdmin
                      .tUser.Text = user : .tpass.Text = "1234" : .tpass2.Text = "1243"
                      .clevel.SelectedIndex = .clevel.FindStringExact("kasir")
                      .bSimpan.PerformClick()
                      ' The two password boxes differ, so the first save must refuse with exactly
                      ' this one message and write nothing.
                      Assert.Equal({"Harap ulangi password dengan benar"}, Pesan)
                      .tpass2.Text = "1234"
                      .bSimpan.PerformClick()
                      ' The level was picked as "kasir" but is stored upper-cased.
                      Assert.Equal("KASIR", Baca("select level from tbadmin where username='" & user & "'")(0)(0))

                      .dgv.CurrentCell = .dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells("username").Value = user).Cells("username")
                      .Edit()
                      ' Edit puts the plain password back into the box, not its stored TulisKode2
                      ' form.
                      Assert.Equal("1234", .tpass.Text)
                      .tUser.Text = user & "b" : .tpass.Text = "5678" : .tpass2.Text = "5678"
                      .clevel.SelectedIndex = .clevel.FindStringExact("admin")
                      .bSimpan.PerformClick()
                      ' The LIKE pattern matches both the old name and the renamed user & "b". A
                      ' count of 1 proves the edit replaced the row rather than adding a second
                      ' one.
                      Dim r = Baca("select username,password,level from tbadmin where username like '" & user & "%'")
                      Assert.Equal(1, r.Rows.Count)
                      Assert.Equal({user & "b", TulisKode2("5678"), "ADMIN"}, r.Rows(0).ItemArray.Cast(Of String))

                      .dgv.CurrentCell = .dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells("username").Value = user & "b").Cells("username")
                      .Edit()
                      ' A Yes is queued ahead of Hapus so that the delete goes through to the
                      ' table.
                      Jawaban.Enqueue(DialogResult.Yes)
                      .bHapus.PerformClick()
                      Assert.Equal(0, Baca("select * from tbadmin where username like '" & user & "%'").Rows.Count)
                  End With
              End Sub)
    End Sub

    ''' <summary>
    ''' A new level starts with no rights; the rights ticked in Level Akses are saved, and a user of
    ''' that level gets exactly those menus, with the previous user's page closed.
    ''' </summary>
    <Fact>
    Sub LevelRightsGiveAUserExactlyThoseMenus()
        Dim level = "lvl" & Now.Ticks Mod 100000
        Assert.True(Masuk())
        Jalan(Sub()
                  BukaPengaturan(Function() Forms.frmPengaturan.mnLevel)
                  With Forms.frmLevel
                      .bTambah.PerformClick()
                      ' The index typed here comes back as Leveling.LevelIndex (5) once a user of
                      ' this level logs in.
                      .tLevel.Text = level : .tKet.Text = "Uji" : .tIndex.Text = 5
                      .bSimpan.PerformClick()
                      .dgv.CurrentCell = .dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells("nama_level").Value = level).Cells("nama_level")
                      .pilih()
                      Dim hak = Cari(Of CheckBox)(.menu)
                      Assert.True(hak.Count > 5)
                      ' A fresh level must start with every right unticked. Only the two menus
                      ' ticked next should reach tbakses.
                      Assert.All(hak, Sub(c) Assert.False(c.Checked))
                      hak.First(Function(c) c.Tag = "menu_master").Checked = True
                      hak.First(Function(c) c.Tag = "menu_laporan").Checked = True
                  End With
                  ' Runs after the boxes are ticked, inside the same Jalan, so that the account
                  ' belongs to the level whose rights were just set.
                  TambahAkun(level & "u", "abcd", level)
              End Sub)
        Dim r = Baca("select menu_master,menu_transaksi,menu_laporan,menu_alat,menu_pengaturan from tbakses where nama_level='" & level & "'")
        ' The columns follow the select order, so master and laporan ticked gives 1,0,1,0,0.
        Assert.Equal({1, 0, 1, 0, 0}, r.Rows(0).ItemArray.Select(Function(x) CInt(x)))
        Assert.True(Masuk(level & "u", "abcd"))
        Jalan(Sub()
                  With Forms.frmMain
                      ' Waits until the menus have been rebuilt for the new user before comparing
                      ' visibility.
                      Assert.True(Tunggu(Function() Not .mnPengaturan.Visible))
                      Assert.Equal({True, False, True, False, False}, { .mnMaster, .mnTransaksi, .mnLaporan, .mnAlat, .mnPengaturan}.Select(Function(b) b.Visible))
                      Assert.False(Forms.frmPengaturan.Visible)
                      Assert.Equal("Selamat Datang di " & NamaAplikasi, .judul.Text)
                      Assert.Equal(5, Leveling.LevelIndex)
                      ' Ticking the master menu alone does not grant its finer rights such as
                      ' adding a product.
                      Assert.False(Leveling.Status("masterproduk_tambah"))
                  End With
              End Sub)
    End Sub

    ''' <summary>
    ''' After Ganti Password the product delete prompt (password_edit_produk on) refuses the old
    ''' password and accepts the new one.
    ''' </summary>
    <Fact>
    Sub GantiPasswordThenTheProductPromptTakesTheNewOne()
        Dim user = "gp" & Now.Ticks Mod 100000
        Dim id = "G" & Now.Ticks Mod 1000000
        Mulai()
        Jalan(Sub() TambahAkun(user, "lama1", "admin"))
        Assert.True(Masuk(user, "lama1"))
        Try
            Jalan(Sub()
                      BukaPengaturan(Function() Forms.frmPengaturan.mnPassword)
                      With Forms.frmPassword
                          .tpasslama.Text = "lama1" : .tpassbaru.Text = "baru1" : .tpass2.Text = "baru1"
                          .bSimpan.PerformClick()
                      End With
                      Assert.Equal(TulisKode2("baru1"), Baca("select password from tbadmin where username='" & user & "'")(0)(0))

                      ' Turns on the password prompt for product edits. The Finally block turns it
                      ' off again even if an assertion fails.
                      Konfig.PasswordEditProduk = True
                      db.Execute("insert into tbproduk (id_produk,kode_produk,nama_produk,harga_jual) values ('" & id & "','G1','GANTI " & id & "',1000)")
                      Forms.frmMain.mnMaster.PerformClick()
                      Forms.frmProduk.bRefresh.PerformClick()
                      With Forms.frmProduk.dgv
                          .CurrentCell = .Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("nama_produk").Value = "GANTI " & id).Cells("nama_produk")
                      End With
                      ' Holds the answers in order: the old password first, which must be refused,
                      ' then the new one.
                      Dim ketik As New Queue(Of String)({"lama1", "baru1"})
                      Dim jam As New Timer With {.Interval = 100}
                      ' The delete click does not return while its password prompt is waiting, so
                      ' the answers are typed from a 100 ms Timer. It skips ticks while any
                      ' MessageBoxForm is open so that a typed answer never lands behind the
                      ' "Password salah!" box.
                      AddHandler jam.Tick, Sub()
                                               Dim pesanTerbuka = Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm")
                                               If Forms.frmPassword2.Visible And ketik.Count > 0 And Not pesanTerbuka Then
                                                   Forms.frmPassword2.TextBox1.Text = ketik.Dequeue
                                                   Forms.frmPassword2.bSelesai.PerformClick()
                                               End If
                                           End Sub
                      jam.Start()
                      Pesan.Clear()
                      Jawaban.Enqueue(DialogResult.Yes)
                      Forms.frmProduk.bHapus.PerformClick()
                      ' Both answers must have been used, so ketik is empty once the click
                      ' returns.
                      jam.Dispose()
                      Assert.Contains("Password salah!", Pesan)
                      Assert.Empty(ketik)
                  End Sub)
            ' Hapus leaves the row in place and sets its status to NON AKTIF.
            Assert.Equal("NON AKTIF", Baca("select status from tbproduk where id_produk='" & id & "'")(0)(0))
        Finally
            Jalan(Sub() Konfig.PasswordEditProduk = False)
        End Try
    End Sub

    ''' <summary>
    ''' A missing banner.jpg shows no picture; a chosen JPG is shown and written beside the program.
    ''' (One pick only: Mono's file dialog can hang on Open while it draws a JPG's thumbnail.)
    ''' </summary>
    <Fact>
    Sub ProfilSavesPhoneDescriptionAndBanner()
        Dim folder = IO.Path.GetDirectoryName(Application.ExecutablePath)
        Dim gambar = IO.Path.Combine(IO.Path.GetTempPath, "banner-uji.jpg")
        ' Builds a 60×30 JPG, whose size is later checked both in the picture box and in the
        ' copied file.
        Using b As New Bitmap(60, 30) : b.Save(gambar, ImageFormat.Jpeg) : End Using
        ' Removes any banner left over so that the page opens with no picture.
        IO.File.Delete(IO.Path.Combine(folder, "banner.jpg"))
        Assert.True(Masuk())
        Jalan(Sub()
                  BukaPengaturan(Function() Forms.frmPengaturan.mnProfil)
                  With Forms.frmProfil
                      Assert.Null(.banner.Image)
                      ' The apostrophe checks that the description survives being saved and read
                      ' back.
                      .ttelp.Text = "0812 555" : .tketerangan.Text = "Grosir HP O'Neil"
                      Pesan.Clear()
                      .Button1.PerformClick()
                      Assert.Equal({"Berhasil disimpan"}, Pesan)
                      NamaFile.Enqueue(gambar)
                      ' The PictureBox has no PerformClick, so its protected OnClick is invoked by
                      ' reflection. The file name was queued just before.
                      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(.banner, {EventArgs.Empty})
                      Assert.Equal(New Size(60, 30), .banner.Image.Size)
                  End With
              End Sub)
        ' The profile lives in the settings database, named from IdAplikasi.
        Dim r = Baca("select Telp,keterangan from " & IdAplikasi & "_dbsetting.tbprofil")
        Assert.Equal({"0812 555", "Grosir HP O'Neil"}, r.Rows(0).ItemArray.Cast(Of String))
        Using b As New Bitmap(IO.Path.Combine(folder, "banner.jpg"))
            Assert.Equal(New Size(60, 30), b.Size)
        End Using
        ' Deletes the copied banner so later runs start with none.
        IO.File.Delete(IO.Path.Combine(folder, "banner.jpg"))
    End Sub
End Class
