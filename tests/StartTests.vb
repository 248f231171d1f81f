' Checks first start, login, licence activation, menu navigation, keyboard shortcuts, the status
' bar, switching databases, and date and amount handling on the lists. Each test opens with
' Mulai() or Masuk() and does its form work inside Jalan, driving controls through PerformClick,
' protected handlers invoked by reflection, and the Jawaban and NamaFile queues. Tests that add
' rows or databases remove them in Finally blocks, so later tests see the same starting data. The
' database test ends by choosing dbutama again and dropping its own database over a root
' connection.
Imports System.Reflection
Imports MySql.Data.MySqlClient

Public Class StartTests
    <Fact>
    Sub FreshStartCreatesDatabasesAndStartsTrial()
        Mulai()
        Jalan(Sub()
                  Dim dbs = db.GetDatabases.AsEnumerable.Select(Function(r) CStr(r(0))).ToList
                  ' The names are compared lower-cased, as the server lists them.
                  Assert.Contains(LCase(IdAplikasi & "_dbutama"), dbs)
                  Assert.Contains(LCase(IdAplikasi & "_dbsetting"), dbs)
                  Assert.Contains(LCase(IdAplikasi & "_dblisensi"), dbs)
                  Assert.Equal("TRIAL", Lisensi.Status)
                  ' Both sides go through CStr so only the day count is compared, not the types. A
                  ' fresh start has used none of MasaAktif.
                  Assert.Equal(CStr(MasaAktif), CStr(Lisensi.SisaTrial))
                  ' The shop has no name yet on a trial; receipts draw it as text.
                  Assert.Equal("", Lisensi.NamaUsaha)
                  Assert.Equal("", Lisensi.AlamatUsaha)
              End Sub)
    End Sub

    <Fact>
    Sub LoginRefusesWrongOrEmptyAndAcceptsTheRightPassword()
        Pesan.Clear()
        Mulai()
        Assert.False(Masuk("superadmin", "salah"))
        Assert.False(Masuk("superadmin", ""))
        Assert.False(Masuk("SuperAdmin", "admin"))
        ' Each of the three refused logins adds one message. Any "Anda Yakin?" prompt is left out
        ' of the count. The third login shows that the user name is case-sensitive.
        Assert.Equal(3, Pesan.Where(Function(p) p <> "Anda Yakin?").Count)
        Assert.True(Masuk())
        Jalan(Sub()
                  Assert.Equal("SUPERADMIN", Log.Level)
                  ' The logged-in password is kept in its TulisKode2 form.
                  Assert.Equal(TulisKode2("admin"), Log.Password)
                  Assert.True(Leveling.Status("menu_master"))
                  ' The superadmin has level index 0.
                  Assert.Equal(0, Leveling.LevelIndex)
              End Sub)
    End Sub

    <Fact>
    Sub ActivationRefusesAWrongCode()
        Assert.True(Masuk())
        Dim status As Object = Nothing
        Jalan(Sub()
                  status = dblisensi.GetDatatable("select status from tblisensi")(0)(0)
                  Forms.frmMain.mnPengaturan.PerformClick()
                  Forms.frmPengaturan.mnProfil.PerformClick()
                  Forms.frmProfil.Button3.PerformClick()
                  Pesan.Clear()
                  With Forms.frmAktivasi
                      Assert.True(.Visible)
                      .tNama.Text = "Toko Uji" : .tAlamat.Text = "Jl. Uji"
                      .tKode1.Text = "1234" : .tKode2.Text = "5678" : .tKode3.Text = "9012"
                      .bAktifkan.PerformClick()
                      ' The activation form stays open after the refusal. It is closed with Batal.
                      Assert.True(.Visible)
                      .bBatal.PerformClick()
                  End With
                  Assert.Equal({"Kode aktifasi salah!"}, Pesan)
                  Assert.Equal("TRIAL", Lisensi.Status)
                  Assert.Equal(status, dblisensi.GetDatatable("select status from tblisensi")(0)(0))
                  ' After Batal the main window must be usable again.
                  Assert.True(Forms.frmMain.Enabled)
              End Sub)
    End Sub

    <Fact>
    Sub EachMenuOpensItsDefaultPage()
        Assert.True(Masuk())
        Jalan(Sub()
                  With Forms
                      ' The two arrays are parallel: menu(i) must show halaman(i), and the title
                      ' must start with that menu's text and " -> ".
                      Dim menu = {.frmMain.mnMaster, .frmMain.mnTransaksi, .frmMain.mnLaporan, .frmMain.mnAlat, .frmMain.mnPengaturan}
                      Dim halaman As Form() = {.frmProduk, .frmPenjualan, .frmLaporJual, .frmCetakBarcode, .frmPrinter}
                      For i = 0 To menu.Length - 1
                          menu(i).PerformClick()
                          Assert.True(halaman(i).Visible, halaman(i).Name)
                          Assert.StartsWith(menu(i).Text & " -> ", .frmMain.judul.Text)
                      Next
                  End With
              End Sub)
    End Sub

    ''' <summary>
    ''' A key pressed on the main window, as frmMain's KeyDown sees it.
    ''' </summary>
    Private Sub Tekan(ByVal k As Keys)
        ' Invokes the protected OnKeyDown so the main window's KeyDown handling runs without real
        ' keyboard input.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Forms.frmMain, {New KeyEventArgs(k)})
    End Sub

    <Fact>
    Sub PageKeysClickTheButtonsTheyAnnounce()
        Dim nama = "KUNCI " & Now.Ticks
        Assert.True(Masuk())
        Jalan(Sub()
                  ' Adds a product with a unique name so that the grid row can be found after
                  ' Refresh.
                  db.Execute("insert into tbproduk (id_produk,kode_produk,nama_produk,harga_jual,stok) values ('K" & Now.Ticks Mod 10000000 & "','K1','" & nama & "',1000,1)")
                  Forms.frmMain.mnMaster.PerformClick()
                  Tekan(Keys.F1)
                  Assert.True(Forms.frmTambahProduk.Visible)
                  Forms.frmTambahProduk.bBatal.PerformClick()
                  With Forms.frmProduk.dgv
                      Forms.frmProduk.bRefresh.PerformClick()
                      .CurrentCell = .Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("nama_produk").Value = nama).Cells("nama_produk")
                  End With
                  ' Both F2 and Enter must open the edit form on the selected product. The form is
                  ' cancelled each time so the next key starts from the list.
                  For Each k In {Keys.F2, Keys.Enter}
                      Tekan(k)
                      Assert.True(Forms.frmEditProduk.Visible, k.ToString)
                      Assert.Equal(nama, Forms.frmEditProduk.tNama.Text)
                      Forms.frmEditProduk.bBatal.PerformClick()
                  Next
                  ' Delete in a text box edits the text; the page's [DEL] Hapus stays unclicked.
                  Pesan.Clear()
                  ' With the search box focused, Delete must not reach Hapus. An empty Pesan shows
                  ' that no prompt or message appeared.
                  Forms.frmMain.ActiveControl = Forms.frmProduk.tCari
                  Tekan(Keys.Delete)
                  Assert.Empty(Pesan)
              End Sub)
    End Sub

    <Fact>
    Sub StatusBarShowsClockOperatorTrialServerAndDatabase()
        Assert.True(Masuk())
        Jalan(Sub()
                  Dim bar = Cari(Of StatusStrip)(Forms.frmMain).First
                  Dim server = Forms.frmMain.Controls.OfType(Of Label).First(Function(l) l.Text.StartsWith("Server : "))
                  Dim profil = "Operator : superadmin  |  Level : SUPERADMIN  |  Waktu Login : " & Log.LogTime & "  |  Versi Trial - Masa Aktif Sisa " & MasaAktif & " Hari."
                  ' The clock panel is blanked and then waited on, which proves it is being
                  ' refreshed rather than set once.
                  bar.Items(2).Text = ""
                  Assert.True(Tunggu(Function() bar.Items(2).Text <> ""))
                  Assert.Equal(profil, bar.Items(0).Text)
                  Assert.True(bar.Items(1).Visible)
                  ' The panel ends with today's date in this long format followed by "|".
                  Assert.EndsWith(Format(Today, "dddd, dd MMMM yyyy |"), bar.Items(2).Text)
                  Assert.Equal("Server : localhost | Database : dbutama", server.Text)
              End Sub)
    End Sub

    ''' <summary>
    ''' Pilih with the superadmin's password creates and uses a new database; Hapus exports the one
    ''' in use, drops it and makes it anew (empty). The main database is chosen again at the end.
    ''' </summary>
    <Fact>
    Sub DatabaseChoiceCreatesChoosesAndWipes()
        Dim nama = "uji" & Now.Ticks Mod 100000
        Dim ekspor = IO.Path.Combine(IO.Path.GetTempPath, nama & ".sql")
        Mulai()
        Try
            Jalan(Sub()
                      With Forms
                          ' A window left open by an earlier test is logged out first, with Yes
                          ' queued for its confirmation, so that the login form's buttons can be
                          ' reached.
                          If .frmMain.Visible Then Jawaban.Enqueue(DialogResult.Yes) : .frmMain.mnLogOut.PerformClick()
                          Pilih(nama, .frmLogin.bPilih)
                          ' The chosen database is named IdAplikasi, "_", then the name typed.
                          Assert.Equal(IdAplikasi & "_" & nama, Setting.Database.CurrentDatabase)
                          Assert.Contains(nama, .frmLogin.cDatabase.Items.Cast(Of String))
                          ' A newly created database already holds one superadmin row.
                          Assert.Equal(1, db.GetDatatable("select count(*) from tbadmin where username='superadmin'")(0)(0))
                          db.Execute("insert into tbkategori values ('HAPUS SAYA','-')")
                          ' Hapus exports before dropping, and the export is written to this
                          ' queued path.
                          NamaFile.Enqueue(ekspor)
                          Pilih(nama, .frmLogin.bHapus)
                          Assert.Equal(IdAplikasi & "_" & nama, Setting.Database.CurrentDatabase)
                          ' The database is still selected after Hapus, but it has been made anew,
                          ' so the inserted category is gone.
                          Assert.Equal(0, db.GetDatatable("select count(*) from tbkategori where kategori='HAPUS SAYA'")(0)(0))
                          Assert.True(Tunggu(Function() IO.File.Exists(ekspor)))
                      End With
                  End Sub)
        Finally
            ' Runs even on failure: dbutama is chosen again, then the test database is dropped
            ' over a separate root connection on mdlInfo.Port.
            Jalan(Sub() Pilih("dbutama", Forms.frmLogin.bPilih))
            Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root")
                c.Open()
                Call New MySqlCommand("drop database if exists `" & IdAplikasi & "_" & nama & "`", c).ExecuteNonQuery()
            End Using
        End Try
        ' Logging in again confirms that the main database is usable after the switch back.
        Assert.True(Masuk())
    End Sub

    ''' <summary>
    ''' Types the database name, clicks the given login-form button, and answers the password form
    ''' that follows with the superadmin's credentials.
    ''' </summary>
    Private Sub Pilih(ByVal nama As String, ByVal tombol As Button)
        Forms.frmLogin.cDatabase.Text = nama
        tombol.PerformClick()
        With Forms.frmInputPassword
            .tUser.Text = "superadmin"
            .tpass.Text = "admin"
            .Button1.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' The day lists show the chosen day only; a report's range includes its first day whatever
    ''' the time of day the picker holds; amounts on a list read "Rp" with dot grouping.
    ''' </summary>
    <Fact>
    Sub DayListsReportRangesAndAmounts()
        ' Format pads the tick remainder to nine digits, for example "PJ7000012345". The prefixes
        ' PJ7 and PJ8 keep the two invoices apart.
        Dim kemarin = "PJ7" & Format(Now.Ticks Mod 1000000000L, "000000000")
        Dim hariIni = "PJ8" & Format(Now.Ticks Mod 1000000000L, "000000000")
        Assert.True(Masuk())
        Try
            Jalan(Sub()
                  ' Yesterday's sale is at 23:00 and today's at 01:00, one on each side of
                  ' midnight.
                  db.Execute("insert into tbpenjualan (faktur,tanggal,waktu,total,bayar,pembayaran,keterangan,operator,nama_customer,alamat_customer,telp) values " &
                             "('" & kemarin & "','" & ToDate(Today.AddDays(-1)) & "','23:00:00',1000,1000,'Tunai','-','superadmin','A','-','-')," &
                             "('" & hariIni & "','" & ToDate(Today) & "','01:00:00',2000,2000,'Tunai','-','superadmin','B','-','-')")
                  db.Execute("insert into tbdetailjual (faktur,id_produk,nama_produk,harga_pokok,harga_jual,qty,total) values " &
                             "('" & kemarin & "','X','X',500,1000,1,1000),('" & hariIni & "','X','X',500,2000,1,2000)")
                  Dim faktur = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("faktur").Value)).ToList
                  Forms.frmMain.mnTransaksi.PerformClick()
                  With Forms.frmPenjualan
                      ' With the picker on yesterday, only yesterday's invoice may be listed, even
                      ' though today's is only two hours later.
                      .tgl.Value = Now.AddDays(-1)
                      Assert.Contains(kemarin, faktur(.dgv))
                      Assert.DoesNotContain(hariIni, faktur(.dgv))
                      .tgl.Value = Now
                  End With
                  Forms.frmMain.mnLaporan.PerformClick()
                  With Forms.frmLaporJual
                      .Tgl1.Value = Now.AddDays(-1)
                      .Tgl2.Value = Now
                      ' F5 reloads the report for the range just set. Both invoices must appear.
                      Tekan(Keys.F5)
                      Assert.Contains(kemarin, faktur(.dgv))
                      Assert.Contains(hariIni, faktur(.dgv))
                  End With

                  ' The two balances sum to -1250000. The negative one checks that the minus sign
                  ' is placed after "Rp".
                  db.Execute("insert into tbpulsa (nama_pulsa,saldo) values ('UJI A',1500000),('UJI B',-2750000)")
                  Forms.frmMain.mnMaster.PerformClick()
                  Forms.frmMaster.mnPulsa.PerformClick()
                  ' The expected total is read from the table, since other providers may already
                  ' exist there.
                  Dim total As Double = db.GetDatatable("select sum(saldo) from tbpulsa")(0)(0)
                  Dim teks = Forms.frmPulsaMulti.lTotal.Text
                  Assert.Matches("^Total Saldo : Rp -?\d{1,3}(\.\d{3})*$", teks)
                  ' Takes the text after "Total Saldo : Rp " and drops the dots. For example, "Rp
                  ' -1.250.000" becomes -1250000, which must equal the summed saldo.
                  Assert.Equal(total, CDbl(Replace(Mid(teks, Len("Total Saldo : Rp ") + 1), ".", "")))
              End Sub)
        Finally
            ' Gone again, so other tests find their own last sale and providers.
            Baca("delete from tbpenjualan where faktur in ('" & kemarin & "','" & hariIni & "');delete from tbpulsa where nama_pulsa in ('UJI A','UJI B')")
        End Try
    End Sub
End Class
