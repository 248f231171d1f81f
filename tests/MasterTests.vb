' Drives the program's Master forms the way a user would and then checks the database. Each step
' that touches a form runs inside Jalan on the one UI thread, because default form instances are
' kept per thread. Message-box answers and file names are queued in Jawaban and NamaFile before
' the click that raises the box or dialog. Texts shown to the user are collected in Pesan, which
' is cleared before a step whose messages are checked. Baca and Nilai then read the tables
' directly. Names made by Unik keep each run's rows apart from those left by earlier runs.
Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' Master data as a user meets it under Master: products, customers, suppliers,
''' categories, vendors, phone credit and its denominations, the product settings, the stock
''' movement and monitor views, and the CSV export and import of products.
''' </summary>
Public Class MasterTests
    Implements IDisposable
    Private Shared ReadOnly Acak As New Random

    ''' <summary>
    ''' Each test ends logged out, as the program stands after its start.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Jalan(Sub()
                  ' The log-out is clicked only while the main form is showing and usable;
                  ' otherwise the instance has nothing to undo.
                  If Forms.frmMain.Visible And Forms.frmMain.Enabled Then
                      ' This is queued before the click, so the confirmation box the log-out
                      ' raises is answered Yes by its button text; without it, Layar would click
                      ' the box's first button.
                      Jawaban.Enqueue(DialogResult.Yes)
                      Forms.frmMain.mnLogOut.PerformClick()
                  End If
              End Sub)
    End Sub

    ''' <summary>
    ''' A name no earlier test or run has used.
    ''' </summary>
    Private Shared Function Unik(ByVal awal As String) As String
        ' For example "HP UJI 483920": Next(100000, 999999) always gives six digits, from 100000
        ' to 999998.
        Return awal & " " & Acak.Next(100000, 999999)
    End Function

    ''' <summary>
    ''' Opens a page of Master with its menu button.
    ''' </summary>
    Private Shared Sub Buka(ByVal tombol As Func(Of frmMaster, Button))
        ' Both clicks run in one Jalan, so frmMaster is the instance that mnMaster just showed on
        ' the UI thread.
        Jalan(Sub()
                  Forms.frmMain.mnMaster.PerformClick()
                  tombol(Forms.frmMaster).PerformClick()
              End Sub)
    End Sub

    ''' <summary>
    ''' Adds a product through Produk > Tambah (supplier UMUM) and returns its id.
    ''' </summary>
    Private Shared Function TambahProduk(ByVal nama As String, ByVal kategori As String, ByVal vendor As String,
                                         ByVal stok As Integer, ByVal pokok As Long, ByVal jual As Long,
                                         ByVal ParamArray sn() As String) As String
        ' Buka is called first so that frmProduk is open and its bTambah can be clicked; several
        ' tests rely on frmProduk staying open after this helper returns.
        Buka(Function(m) m.mnProduk)
        Jalan(Sub()
                  Forms.frmProduk.bTambah.PerformClick()
                  With Forms.frmTambahProduk
                      ' With "OTOMATIS" in the code box, the product gets an id the program makes
                      ' rather than a typed one; the caller reads that id back by name at the end.
                      .tKode.Text = "OTOMATIS"
                      .tNama.Text = nama
                      .cSupplier.Text = "UMUM"
                      .cKategori.Text = kategori
                      .cVendor.Text = vendor
                      ' With serials, stock is not typed: each serial added through bSN counts as
                      ' one unit, so the stok argument is ignored.
                      If sn.Length > 0 Then
                          .cSN.Checked = True
                          For Each s In sn
                              .tSN.Text = s
                              .bSN.PerformClick()
                          Next
                      Else
                          .tStok.Text = stok
                      End If
                      .tPokok.Text = pokok
                      .tJual.Text = jual
                      .bSimpan.PerformClick()
                      ' Simpan saves, and Batal then closes the add form so the next Tambah click
                      ' starts from the product list.
                      .bBatal.PerformClick()
                  End With
              End Sub)
        ' The lookup runs on the test thread after the UI work has finished. It throws if no
        ' product with this name was saved, so a refused save fails here.
        Return Baca("select id_produk from tbproduk where nama_produk='" & nama & "'").Rows(0)(0)
    End Function

    ''' <summary>
    ''' A key pressed while the control has the focus.
    ''' </summary>
    Private Shared Sub Tekan(ByVal c As Control, ByVal k As Keys)
        ' OnKeyDown is protected, so it is reached through reflection; this runs the control's own
        ' key handling, as the Delete key does in the serial grids.
        c.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    Private Shared Function Nilai(ByVal sql As String) As Object
        ' This is the first cell of the first row, and it throws on an empty result. MySQL returns
        ' count(*) as a 64-bit integer, which is why counts are compared with Long literals such
        ' as 1L, since a boxed Integer would not be equal.
        Return Baca(sql).Rows(0)(0)
    End Function

    <Fact>
    Sub ProdukTanpaSNDenganStokAwalDitambahDicariDieditDihapus()
        ' Masuk must report True before any menu can be used; every test starts with it.
        Assert.True(Masuk())
        ' Cleared here so that the Contains checks below see only this test's messages.
        Pesan.Clear()
        Dim nama = Unik("HP UJI")
        ' Three units at a cost price of 1,000,000 each; the stock-in record checked below holds a
        ' total of 3 × 1,000,000 = 3,000,000.
        Dim id = TambahProduk(nama, "HP", "NO VENDOR", 3, 1000000, 1500000)
        ' A category typed rather than picked joins the category list.
        Dim kategori = Unik("KAT")
        ' A fresh category name typed into cKategori, with zero stock, so id2 must end with no
        ' rows in tbsnproduk.
        Dim id2 = TambahProduk(Unik("HP UJI"), kategori, "NO VENDOR", 0, 500000, 700000)
        Assert.Equal(1L, Nilai("select count(*) from tbkategori where kategori='" & kategori & "'"))
        ' Stock 3 without serials still gives three unit rows in tbsnproduk, each with the serial
        ' "-".
        Assert.Equal(3, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
        Assert.Equal(3L, Nilai("select count(*) from tbsnproduk where sn='-' and id_produk='" & id & "'"))
        Assert.Equal(0L, Nilai("select count(*) from tbsnproduk where id_produk='" & id2 & "'"))
        Dim terima = Baca("select m.total, d.qty, m.waktu from tbmasuk m join tbdetailmasuk d on m.faktur=d.faktur where d.id_produk='" & id & "'")
        ' This is the stock-in total at cost: 3 units × 1,000,000.
        Assert.Equal(3000000, CInt(terima.Rows(0)("total")))
        Dim mutasi = Baca("select stok_awal, waktu from tbmutasi where id_produk='" & id & "'")
        Assert.Equal(3, CInt(mutasi.Rows(0)("stok_awal")))
        ' The time of day is stored as it is, not read back as a few seconds past midnight.
        Assert.InRange(Math.Abs((Now.TimeOfDay - CType(mutasi.Rows(0)("waktu"), TimeSpan)).TotalMinutes), 0, 5)
        ' The stock movement and the stock-in entry carry the same time, compared as text.
        Assert.Equal(mutasi.Rows(0)("waktu").ToString, terima.Rows(0)("waktu").ToString)

        ' An empty name is refused and nothing is added.
        Dim jumlah = Nilai("select count(*) from tbproduk")
        ' Saving with the name box empty must raise the warning and leave the product count
        ' unchanged; Batal closes the form again.
        Jalan(Sub()
                  Forms.frmProduk.bTambah.PerformClick()
                  Forms.frmTambahProduk.bSimpan.PerformClick()
                  Forms.frmTambahProduk.bBatal.PerformClick()
              End Sub)
        Assert.Contains("Harap isi nama Produk", Pesan)
        Assert.Equal(jumlah, Nilai("select count(*) from tbproduk"))

        Jalan(Sub()
                  With Forms.frmProduk
                      .tCari.Text = nama
                      ' Typing in tCari filters the grid at once, and the unique name leaves
                      ' exactly one row; clearing it shows the whole list again before the row is
                      ' selected by id.
                      Assert.Equal(1, .dgv.Rows.Count)
                      .tCari.Text = ""
                      .dgv.SetBarisX(id)
                      .bEdit.PerformClick()
                  End With
                  With Forms.frmEditProduk
                      .tJual.Text = 1600000
                      ' The stock goes from 3 to 5, so the table should end with five unit rows
                      ' and two more units coming in.
                      .tStok.Text = 5
                      .bSimpan.PerformClick()
                      Assert.False(.Visible)
                  End With
              End Sub)
        Assert.Equal(1600000, CInt(Nilai("select harga_jual from tbproduk where id_produk='" & id & "'")))
        Assert.Equal(5L, Nilai("select count(*) from tbsnproduk where id_produk='" & id & "'"))
        ' The stock movement rows add up to 5 − 3 = 2 units coming in from the edit; the initial 3
        ' are held in stok_awal, not in masuk.
        Assert.Equal(2, CInt(Nilai("select sum(masuk) from tbmutasi where id_produk='" & id & "'")))

        Jalan(Sub()
                  Forms.frmProduk.dgv.SetBarisX(id)
                  Forms.frmProduk.bHapus.PerformClick()
              End Sub)
        ' The confirmation finds no queued answer, so its first button is clicked, and the delete
        ' goes ahead.
        Assert.Contains("Hapus " & nama & " ?", Pesan)
        ' A deleted product is kept with status NON AKTIF. Its 5 units leave as one outgoing
        ' detail of qty 5, and its unit rows are removed.
        Assert.Equal("NON AKTIF", Nilai("select status from tbproduk where id_produk='" & id & "'"))
        Assert.Equal(5, CInt(Nilai("select qty from tbdetailkeluar where id_produk='" & id & "'")))
        Assert.Equal(0L, Nilai("select count(*) from tbsnproduk where id_produk='" & id & "'"))
        ' Check on the grid must find no row with this id, so inactive products drop out of the
        ' list.
        Jalan(Sub() Assert.False(Forms.frmProduk.dgv.Check("id_produk", id)))
    End Sub

    <Fact>
    Sub ProdukDenganSNMenolakSNGandaDanMencatatSNMasukKeluar()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim a = Unik("SN"), b = Unik("SN"), c = Unik("SN"), nama = Unik("HP SN")
        Buka(Function(m) m.mnProduk)
        Jalan(Sub()
                  Forms.frmProduk.bTambah.PerformClick()
                  With Forms.frmTambahProduk
                      .tKode.Text = "OTOMATIS"
                      .tNama.Text = nama
                      .cSupplier.Text = "UMUM"
                      .cSN.Checked = True
                      ' The repeated serial a is refused with "sudah dimasukkan", which leaves a,
                      ' b and c in the list; Rows(2) below is therefore c.
                      For Each s In {a, b, a, c}
                          .tSN.Text = s
                          .bSN.PerformClick()
                      Next
                      ' The last serial is taken out again, then the serial search is used.
                      .DGVSN.CurrentCell = .DGVSN.Rows(2).Cells(0)
                      ' Delete is sent to the grid with c current, which takes c out, so two
                      ' serials remain.
                      Tekan(.DGVSN, Keys.Delete)
                      ' Typing and then clearing the search box must bring back the full list of
                      ' two, not a filtered one.
                      .tCari.Text = "x"
                      .tCari.Text = ""
                      Assert.Equal(2, .DGVSN.Rows.Count)
                      .bSimpan.PerformClick()
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Dim id = CStr(Nilai("select id_produk from tbproduk where nama_produk='" & nama & "'"))
        Assert.Contains(a & " sudah dimasukkan", Pesan)
        Assert.Equal(2, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
        ' The serial flag is stored as the text "True", not as a number.
        Assert.Equal("True", Nilai("select csn from tbproduk where id_produk='" & id & "'"))
        Assert.Equal(2L, Nilai("select count(*) from tbsnproduk where id_produk='" & id & "'"))
        Assert.Equal(2L, Nilai("select count(*) from tbsnmasuk where sn in ('" & a & "','" & b & "') and id_produk='" & id & "'"))

        ' A serial already held by a product is refused in another product.
        Pesan.Clear()
        ' Serial b already belongs to the first product, so only the new serial is accepted: stock
        ' 1, and a message that starts with b.
        Dim id2 = TambahProduk(Unik("HP SN"), "HP", "NO VENDOR", 0, 1000, 2000, b, Unik("SN"))
        Assert.True(Pesan.Any(Function(p) p.StartsWith(b & " telah dipakai")))
        Assert.Equal(1, CInt(Nilai("select stok from tbproduk where id_produk='" & id2 & "'")))

        ' Editing: a serial removed from the list leaves stock as an outgoing entry with that serial.
        Jalan(Sub()
                  Forms.frmProduk.dgv.SetBarisX(id)
                  Forms.frmProduk.bEdit.PerformClick()
                  With Forms.frmEditProduk
                      Assert.Equal(2, .DGVSN.Rows.Count)
                      .DGVSN.CurrentCell = .DGVSN.Rows(0).Cells(0)
                      Dim hapus = .DGVSN.Rows(0).Cells(0).Value
                      Tekan(.DGVSN, Keys.Delete)
                      .bSimpan.PerformClick()
                      ' The query runs inside Jalan, right after the save, while frmEditProduk is
                      ' still the current instance; the removed serial must appear once in
                      ' tbsnkeluar for this product.
                      Assert.Equal(1L, Nilai("select count(*) from tbsnkeluar where sn='" & hapus & "' and id_produk='" & id & "'"))
                  End With
              End Sub)
        ' Two serials minus the one removed leaves stock 1 and one unit row.
        Assert.Equal(1, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
        Assert.Equal(1L, Nilai("select count(*) from tbsnproduk where id_produk='" & id & "'"))
    End Sub

    <Fact>
    Sub KategoriDitambahDicariDieditDihapus()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim k1 = Unik("Kat"), k2 = Unik("Kat")
        Buka(Function(m) m.bKategori)
        Jalan(Sub()
                  Forms.frmKategori.bTambah.PerformClick()
                  With Forms.frmTambahKategori
                      ' k1 in upper case checks that duplicates are found whatever the case, and
                      ' the message names the stored k1; the empty name checks the required-field
                      ' warning. Only k1 and k2 are saved.
                      For Each k In {k1, k2, k1.ToUpper, ""}
                          .tKategori.Text = k
                          .tKet.Text = "ket " & k
                          .bSimpan.PerformClick()
                      Next
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Assert.Contains(k1.ToUpper & " telah dipakai " & k1, Pesan)
        Assert.Contains("Harap isi Kategori", Pesan)
        Assert.Equal("ket " & k2, Nilai("select keterangan from tbkategori where kategori='" & k2 & "'"))
        Assert.Equal(2L, Nilai("select count(*) from tbkategori where kategori in ('" & k1 & "','" & k2 & "')"))

        Dim id = TambahProduk(Unik("HP KAT"), k1, "NO VENDOR", 0, 0, 0)
        ' Master is opened again because TambahProduk left the product list in front.
        Buka(Function(m) m.bKategori)
        Dim baru = Unik("Kat")
        Jalan(Sub()
                  With Forms.frmKategori
                      .tCari.Text = k2
                      Assert.Equal(1, .dgv.Rows.Count)
                      .tCari.Text = ""
                      ' Rows are found by category name here; the product made above uses k1.
                      .dgv.SetBarisX(k1)
                      .bEdit.PerformClick()
                  End With
                  Forms.frmEditKategori.tKategori.Text = baru
                  Forms.frmEditKategori.bSimpan.PerformClick()
              End Sub)
        ' A category renamed in Kategori is also renamed in the products that use it.
        Assert.Equal(baru, Nilai("select kategori from tbproduk where id_produk='" & id & "'"))

        ' A category in use stays; an unused one goes.
        Jalan(Sub()
                  With Forms.frmKategori
                      .dgv.SetBarisX(baru)
                      ' baru is used by the product and must be refused with the "tidak bisa
                      ' dihapus" message; k2 is unused and is removed.
                      .bHapus.PerformClick()
                      .dgv.SetBarisX(k2)
                      .bHapus.PerformClick()
                  End With
              End Sub)
        Assert.Contains(baru & " tidak bisa dihapus karena digunakan dalam produk!", Pesan)
        Assert.Equal(1L, Nilai("select count(*) from tbkategori where kategori='" & baru & "'"))
        Assert.Equal(0L, Nilai("select count(*) from tbkategori where kategori='" & k2 & "'"))
    End Sub

    <Fact>
    Sub KategoriDariFormProdukMengisiComboPemiliknya()
        Assert.True(Masuk())
        Dim k = Unik("Kat")
        Buka(Function(m) m.mnProduk)
        Jalan(Sub()
                  Forms.frmProduk.bTambah.PerformClick()
                  Forms.frmTambahProduk.bKategori.PerformClick()
                  Forms.frmTambahKategori.tKategori.Text = k
                  Forms.frmTambahKategori.bSimpan.PerformClick()
                  Forms.frmTambahKategori.bBatal.PerformClick()
                  ' The add-product form's category box is bound to a DataTable. A category saved
                  ' from the form opened by its bKategori button must already be in that table
                  ' before the product form closes.
                  Dim daftar = CType(Forms.frmTambahProduk.cKategori.DataSource, DataTable).AsEnumerable.Select(Function(r) CStr(r(0)))
                  Assert.Contains(k, daftar)
                  Forms.frmTambahProduk.bBatal.PerformClick()
              End Sub)
    End Sub

    <Fact>
    Sub VendorDitambahDicariDieditMenggantiProdukDihapus()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim v1 = Unik("Vendor"), v2 = Unik("Vendor")
        Buka(Function(m) m.bVendor)
        Jalan(Sub()
                  Forms.frmVendor.bTambah.PerformClick()
                  With Forms.frmTambahVendor
                      ' The second v2 is refused as taken, and "" as empty, so exactly two vendors
                      ' are saved.
                      For Each v In {v1, v2, v2, ""}
                          .tVendor.Text = v
                          .tKet.Text = "ket " & v
                          .bSimpan.PerformClick()
                      Next
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Assert.Contains(v2 & " telah dipakai " & v2, Pesan)
        Assert.Contains("Harap isi Vendor", Pesan)
        Assert.Equal(2L, Nilai("select count(*) from tbvendor where vendor in ('" & v1 & "','" & v2 & "')"))

        Dim id = TambahProduk(Unik("HP VEN"), "HP", v1, 0, 0, 0)
        TambahProduk(Unik("HP LAIN"), "HP", "NO VENDOR", 0, 0, 0)
        ' Choosing a vendor in the product list's Vendor box filters the list at once.
        Jalan(Sub()
                  With Forms.frmProduk
                      .tCari.Text = ""
                      ' The vendor box is reloaded so that v1, added after the form first filled
                      ' it, can be found by FindStringExact.
                      .Refreshvendor()
                      .cVendor.SelectedIndex = .cVendor.FindStringExact(v1)
                      ' Selecting v1 filters the grid straight away, leaving only the product made
                      ' with v1 and not the NO VENDOR one.
                      Assert.Equal({id}, .dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("id_produk").Value)))
                      ' The first entry is chosen again so that later steps see an unfiltered
                      ' list.
                      .cVendor.SelectedIndex = 0
                  End With
              End Sub)
        Buka(Function(m) m.bVendor)
        Dim baru = v1 & " Baru"
        Jalan(Sub()
                  With Forms.frmVendor
                      .tCari.Text = v2
                      Assert.Equal(1, .dgv.Rows.Count)
                      .tCari.Text = ""
                      .dgv.SetBarisX(v1)
                      .bEdit.PerformClick()
                  End With
                  With Forms.frmEditVendor
                      Assert.Equal("ket " & v1, .tKet.Text)
                      ' Renaming onto another vendor is refused and the dialog stays open.
                      .tVendor.Text = v2
                      ' Renaming onto v2 is refused and the dialog stays visible; a second try
                      ' with a free name closes it.
                      .bSimpan.PerformClick()
                      Assert.True(.Visible)
                      .tVendor.Text = baru
                      .tKet.Text = "diganti"
                      .bSimpan.PerformClick()
                      Assert.False(.Visible)
                  End With
                  ' After the rename the grid keeps the edited vendor as its current row.
                  Assert.Equal(baru, Forms.frmVendor.dgv.CurrentRow.Cells("vendor").Value)
              End Sub)
        Assert.Contains(v2 & " telah dipakai " & v2, Pesan)
        Assert.Equal("diganti", Nilai("select keterangan from tbvendor where vendor='" & baru & "'"))
        Assert.Equal(0L, Nilai("select count(*) from tbvendor where vendor='" & v1 & "'"))
        ' No answer was queued, so the question during save got its first button and the product
        ' took the new vendor name; the next test queues No and sees the opposite.
        Assert.Equal(baru, Nilai("select vendor from tbproduk where id_produk='" & id & "'"))

        Jalan(Sub()
                  With Forms.frmVendor
                      .dgv.SetBarisX(baru)
                      .bHapus.PerformClick()
                      .dgv.SetBarisX(v2)
                      .bHapus.PerformClick()
                  End With
              End Sub)
        Assert.Contains(baru & " tidak bisa dihapus karena digunakan dalam produk!", Pesan)
        Assert.Equal(1L, Nilai("select count(*) from tbvendor where vendor='" & baru & "'"))
        Assert.Equal(0L, Nilai("select count(*) from tbvendor where vendor='" & v2 & "'"))
    End Sub

    <Fact>
    Sub VendorDieditTanpaMenggantiProduk()
        Assert.True(Masuk())
        Dim v = Unik("Vendor")
        Buka(Function(m) m.bVendor)
        Jalan(Sub()
                  Forms.frmVendor.bTambah.PerformClick()
                  Forms.frmTambahVendor.tVendor.Text = v
                  Forms.frmTambahVendor.bSimpan.PerformClick()
                  Forms.frmTambahVendor.bBatal.PerformClick()
              End Sub)
        Dim id = TambahProduk(Unik("HP VEN"), "HP", v, 0, 0, 0)
        Buka(Function(m) m.bVendor)
        Jalan(Sub()
                  Forms.frmVendor.dgv.SetBarisX(v)
                  Forms.frmVendor.bEdit.PerformClick()
                  Forms.frmEditVendor.tVendor.Text = v & "X"
                  ' Queued before Simpan, so the question the save raises is answered No.
                  Jawaban.Enqueue(DialogResult.No)
                  Forms.frmEditVendor.bSimpan.PerformClick()
              End Sub)
        Assert.Equal(1L, Nilai("select count(*) from tbvendor where vendor='" & v & "X'"))
        ' With No, the vendor is renamed in tbvendor but the product keeps the old name.
        Assert.Equal(v, Nilai("select vendor from tbproduk where id_produk='" & id & "'"))
    End Sub

    <Fact>
    Sub PulsaDanNominalDitambahDicariDieditDihapus()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim p1 = Unik("Pulsa"), p2 = Unik("Pulsa")
        Buka(Function(m) m.mnPulsa)
        Jalan(Sub()
                  Forms.frmPulsaMulti.bTambahPulsa.PerformClick()
                  With Forms.frmTambahPulsa
                      ' A single space is refused like an empty name, so blanks are not taken as a
                      ' name.
                      For Each p In {p1, p2, p1, " "}
                          .tNama.Text = p
                          .bSimpan.PerformClick()
                      Next
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Assert.Contains(p1 & " telah dipakai " & p1, Pesan)
        Assert.Contains("Harap isi nama pulsa", Pesan)
        Assert.Equal(2L, Nilai("select count(*) from tbpulsa where nama_pulsa in ('" & p1 & "','" & p2 & "')"))
        Assert.Equal(0, CInt(Nilai("select saldo from tbpulsa where nama_pulsa='" & p1 & "'")))
        ' id_pulsa is used without quotes in the queries below, as a number.
        Dim id1 = CStr(Nilai("select id_pulsa from tbpulsa where nama_pulsa='" & p1 & "'"))

        Dim baru = p1 & " Baru"
        Jalan(Sub()
                  With Forms.frmPulsaMulti
                      .tCariPulsa.Text = p2
                      Assert.Equal(1, .dgvPulsa.Rows.Count)
                      .tCariPulsa.Text = ""
                      .dgvPulsa.SetBarisX(id1)
                      .bEditPulsa.PerformClick()
                  End With
                  With Forms.frmEditPulsa
                      .tNama.Text = p2
                      .bSimpan.PerformClick()
                      Assert.True(.Visible)
                      .tNama.Text = baru
                      .bSimpan.PerformClick()
                      Assert.False(.Visible)
                  End With
                  Assert.Equal(baru, Forms.frmPulsaMulti.dgvPulsa.CurrentRow.Cells("nama_pulsa").Value)
              End Sub)
        Assert.Contains(p2 & " telah dipakai " & p2, Pesan)
        Assert.Equal(baru, Nilai("select nama_pulsa from tbpulsa where id_pulsa=" & id1))

        ' Denominations of the selected provider; an empty type is refused.
        Jalan(Sub()
                  Forms.frmPulsaMulti.bTambahNominal.PerformClick()
                  With Forms.frmTambahNominal
                      ' Saving the empty form first raises "Harap isi jenis".
                      .bSimpan.PerformClick()
                      For Each n In {"5000", "10000"}
                          .cJenis.Text = "Reguler"
                          .tNominal.Text = n
                          ' For 5000 this gives modal 5500 and price 7000; for 10000, 10500 and
                          ' 12000. The price of 10000 is then edited to 13000.
                          .tModal.Text = CInt(n) + 500
                          .tJual.Text = CInt(n) + 2000
                          .bSimpan.PerformClick()
                      Next
                      .bBatal.PerformClick()
                  End With
                  With Forms.frmPulsaMulti
                      Assert.Equal(2, .dgvNominal.Rows.Count)
                      ' "100" matches 10000 but not 5000, so one row remains, and setBaris(0)
                      ' selects it for editing.
                      .tCariNominal.Text = "100"
                      Assert.Equal(1, .dgvNominal.Rows.Count)
                      .dgvNominal.setBaris(0)
                      .bEditNominal.PerformClick()
                  End With
                  Forms.frmEditNominal.tJual.Text = 13000
                  Forms.frmEditNominal.bSimpan.PerformClick()
                  Forms.frmPulsaMulti.tCariNominal.Text = ""
              End Sub)
        Assert.Contains("Harap isi jenis", Pesan)
        Assert.Equal(13000, CInt(Nilai("select harga from tbnominal where nominal='10000' and id_pulsa=" & id1)))
        Assert.Equal(5500, CInt(Nilai("select modal_min from tbnominal where nominal='5000' and id_pulsa=" & id1)))

        Jalan(Sub()
                  With Forms.frmPulsaMulti
                      .dgvPulsa.SetBarisX(id1)
                      ' The provider is selected again and the denominations are filtered for it,
                      ' so that row 0 is one of this provider's two denominations.
                      .FilterNominal()
                      .dgvNominal.setBaris(0)
                      .bHapusNominal.PerformClick()
                  End With
              End Sub)
        Assert.Equal(1L, Nilai("select count(*) from tbnominal where id_pulsa=" & id1))
        Jalan(Sub()
                  Forms.frmPulsaMulti.dgvPulsa.SetBarisX(id1)
                  Forms.frmPulsaMulti.bHapus.PerformClick()
              End Sub)
        Assert.Equal(0L, Nilai("select count(*) from tbpulsa where id_pulsa=" & id1))
        ' Deleting the provider also removes all its denominations.
        Assert.Equal(0L, Nilai("select count(*) from tbnominal where id_pulsa=" & id1))
    End Sub

    <Fact>
    Sub CustomerDitambahDicariDieditDihapus()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim c1 = Unik("Budi"), c2 = Unik("Sari")
        Buka(Function(m) m.mnCustomer)
        Jalan(Sub()
                  Forms.frmCustomer.bTambah.PerformClick()
                  With Forms.frmTambahCustomer
                      ' An empty save gives the missing-name warning. The form stays open through
                      ' the loop, since Simpan does not close it here.
                      .bSimpan.PerformClick()
                      For Each c In {c1, c2}
                          .tID.Text = "OTOMATIS"
                          .tNama.Text = c
                          .tAlamat.Text = "Jl. " & c
                          .tTelp.Text = "0812"
                          ' Level index 1 is stored as "GROSIR 1", and index 2 as "GROSIR 2" in
                          ' the edit below.
                          .cLevel.SelectedIndex = 1
                          .bSimpan.PerformClick()
                      Next
                  End With
              End Sub)
        Assert.Contains("Harap isi nama Customer", Pesan)
        Dim id = CStr(Nilai("select id_Customer from tbcustomer where nama_Customer='" & c1 & "'"))
        ' An automatic id is C followed by four digits.
        Assert.Matches("^C\d{4}$", id)
        Assert.Equal("GROSIR 1", Nilai("select level from tbcustomer where id_Customer='" & id & "'"))
        ' A typed id that is taken is refused.
        Jalan(Sub()
                  With Forms.frmTambahCustomer
                      .tID.Text = id
                      .tNama.Text = "Ganda"
                      .tAlamat.Text = "-"
                      .tTelp.Text = "-"
                      .cLevel.SelectedIndex = 0
                      ' The id typed here already belongs to c1, so the save is refused and no
                      ' "Ganda" row appears.
                      .bSimpan.PerformClick()
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Assert.Contains(id & " telah dipakai " & id, Pesan)
        Assert.Equal(0L, Nilai("select count(*) from tbcustomer where nama_Customer='Ganda'"))

        Jalan(Sub()
                  With Forms.frmCustomer
                      .tCari.Text = c2
                      Assert.Equal(1, .dgv.Rows.Count)
                      .tCari.Text = ""
                      .dgv.SetBarisX(id)
                      .bEdit.PerformClick()
                  End With
                  Forms.frmEditCustomer.tTelp.Text = "0899"
                  Forms.frmEditCustomer.cLevel.SelectedIndex = 2
                  Forms.frmEditCustomer.bSimpan.PerformClick()
              End Sub)
        Dim r = Baca("select telp, level from tbcustomer where id_Customer='" & id & "'").Rows(0)
        Assert.Equal("0899", r("telp"))
        Assert.Equal("GROSIR 2", r("level"))
        Jalan(Sub()
                  Forms.frmCustomer.dgv.SetBarisX(id)
                  Forms.frmCustomer.bHapus.PerformClick()
              End Sub)
        Assert.Equal(0L, Nilai("select count(*) from tbcustomer where id_Customer='" & id & "'"))
        ' Only the selected customer goes; c2 stays.
        Assert.Equal(1L, Nilai("select count(*) from tbcustomer where nama_Customer='" & c2 & "'"))
    End Sub

    <Fact>
    Sub SupplierDitambahDicariDieditDihapus()
        Assert.True(Masuk())
        Pesan.Clear()
        Dim s1 = Unik("CV Maju"), s2 = Unik("UD Jaya")
        Buka(Function(m) m.mnSupplier)
        Jalan(Sub()
                  Forms.frmSupplier.bTambah.PerformClick()
                  With Forms.frmTambahSupplier
                      .bSimpan.PerformClick()
                      For Each s In {s1, s2}
                          .tID.Text = "OTOMATIS"
                          .tNama.Text = s
                          .tAlamat.Text = "Jl. " & s
                          .tTelp.Text = "021"
                          .bSimpan.PerformClick()
                      Next
                  End With
              End Sub)
        Assert.Contains("Harap isi nama supplier", Pesan)
        Dim id = CStr(Nilai("select id_supplier from tbsupplier where nama_supplier='" & s1 & "'"))
        ' Supplier ids made automatically are S followed by four digits.
        Assert.Matches("^S\d{4}$", id)
        Jalan(Sub()
                  With Forms.frmTambahSupplier
                      .tID.Text = id
                      .tNama.Text = "Ganda"
                      .tAlamat.Text = "-"
                      .tTelp.Text = "-"
                      .bSimpan.PerformClick()
                      .bBatal.PerformClick()
                  End With
              End Sub)
        Assert.Contains(id & " telah dipakai " & id, Pesan)

        Jalan(Sub()
                  With Forms.frmSupplier
                      .tCari.Text = s2
                      Assert.Equal(1, .dgv.Rows.Count)
                      .tCari.Text = ""
                      .dgv.SetBarisX(id)
                      .bEdit.PerformClick()
                  End With
                  Forms.frmEditSupplier.tAlamat.Text = "Jl. Baru"
                  Forms.frmEditSupplier.bSimpan.PerformClick()
              End Sub)
        Assert.Equal("Jl. Baru", Nilai("select alamat_supplier from tbsupplier where id_supplier='" & id & "'"))
        Jalan(Sub()
                  Forms.frmSupplier.dgv.SetBarisX(id)
                  Forms.frmSupplier.bHapus.PerformClick()
              End Sub)
        Assert.Equal(0L, Nilai("select count(*) from tbsupplier where id_supplier='" & id & "'"))
        ' Deleting one supplier leaves the other in place.
        Assert.Equal(1L, Nilai("select count(*) from tbsupplier where nama_supplier='" & s2 & "'"))
    End Sub

    ''' <summary>
    ''' Sets one property the way the settings grid does when the user edits it, and closes the
    ''' dialog.
    ''' </summary>
    Private Shared Sub Atur(ByVal nama As String, ByVal nilai As Object)
        ' This must run inside Jalan, with frmProduk open.
        Forms.frmProduk.bKonfigurasi.PerformClick()
        With Forms.frmConfProduk
            ' The property grid's object is read through TypeDescriptor, so the value is set by
            ' the same PropertyDescriptor route the grid itself uses.
            Dim p = TypeDescriptor.GetProperties(.pgKonfig.SelectedObject)(nama)
            p.SetValue(.pgKonfig.SelectedObject, nilai)
            ' The test reads tbconfig only after this Close, and the product list only after Atur
            ' returns.
            .Close()
        End With
    End Sub

    <Fact>
    Sub KonfigurasiDisimpanDiTbconfigDanTampakDiDaftarProduk()
        Assert.True(Masuk())
        Buka(Function(m) m.mnProduk)
        Jalan(Sub()
                  ' With ShowVendor off, both the list's vendor column and its vendor filter are
                  ' hidden, along with the add form's vendor box.
                  Atur("ShowVendor", False)
                  Assert.False(Forms.frmProduk.dgv.Columns("vendor").Visible)
                  Assert.False(Forms.frmProduk.cVendor.Visible)
                  Atur("QtyGrosir1", 7)
                  Atur("DefaultModeJual", clsConfig.ModeJual.Grosir)
                  Forms.frmProduk.bTambah.PerformClick()
                  ' The new quantity shows in a newly opened add form as the text "7".
                  Assert.Equal("7", Forms.frmTambahProduk.tQty1.Text)
                  Assert.False(Forms.frmTambahProduk.cVendor.Visible)
                  Forms.frmTambahProduk.bBatal.PerformClick()
              End Sub)
        Dim r = Baca("select * from tbconfig").Rows(0)
        ' Booleans are stored as VB's CInt values: False as 0, True as −1. For DefaultModeJual,
        ' Grosir is stored as 1 and Ecer as 0.
        Assert.Equal(0, CInt(r("show_vendor")))
        Assert.Equal(7, CInt(r("qty_grosir_1")))
        Assert.Equal(1, CInt(r("default_mode_jual")))

        Jalan(Sub()
                  ' The settings are put back as other tests expect them, and the stored values
                  ' are checked again.
                  Atur("ShowVendor", True)
                  Atur("QtyGrosir1", 3)
                  Atur("DefaultModeJual", clsConfig.ModeJual.Ecer)
                  Assert.True(Forms.frmProduk.dgv.Columns("vendor").Visible)
                  Assert.True(Forms.frmProduk.cVendor.Visible)
              End Sub)
        r = Baca("select * from tbconfig").Rows(0)
        Assert.Equal(-1, CInt(r("show_vendor")))
        Assert.Equal(3, CInt(r("qty_grosir_1")))
        Assert.Equal(0, CInt(r("default_mode_jual")))
    End Sub

    <Fact>
    Sub MutasiDibukaDenganKlikKananDanMonitorMenjumlahModal()
        Assert.True(Masuk())
        Dim nama = Unik("HP MUTASI")
        Dim id = TambahProduk(nama, "HP", "NO VENDOR", 4, 1000, 2000)
        Jalan(Sub()
                  With Forms.frmProduk
                      .dgv.SetBarisX(id)
                      .bEdit.PerformClick()
                      ' The stock goes from 4 to 1, so the movement shows a starting stock of 4
                      ' and 3 units out.
                      Forms.frmEditProduk.tStok.Text = 1
                      Forms.frmEditProduk.bSimpan.PerformClick()
                      .dgv.SetBarisX(id)
                      ' The right mouse button over the list asks for its menu.
                      Dim klikKanan As Message = Message.Create(.dgv.Handle, &H7B, .dgv.Handle, New IntPtr(-1))
                      ' WndProc is protected, so it is invoked through reflection. The message is
                      ' WM_CONTEXTMENU with an lParam of −1, which asks for the menu without a
                      ' mouse position.
                      GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(.dgv, {klikKanan})
                      ' The menu opens after the message is handled, so messages are pumped until
                      ' it shows.
                      Assert.True(Tunggu(Function() .menuProduk.Visible))
                      .mMutasi.PerformClick()
                      .menuProduk.Close()
                  End With
                  With Forms.frmMutasi
                      Assert.True(.Visible)
                      Assert.Equal(nama, .tNama.Text)
                      Dim ringkas = .dgv.Rows(0)
                      Assert.Equal(4, CInt(ringkas.Cells("Stok awal").Value))
                      Assert.Equal(3, CInt(ringkas.Cells("stok_keluar").Value))
                      ' The second mode lists two rows for this product.
                      .cMode.SelectedIndex = 1
                      Assert.Equal(2, .dgv.Rows.Count)
                      .Close()
                  End With
              End Sub)

        ' Capital beyond the Int32 range still sums: stock set outside the program, so no stock-in
        ' of that size lands in the day's reports, and taken away the same way.
        Dim besar = TambahProduk(Unik("HP MAHAL"), "HP", "NO VENDOR", 0, 1200000000, 0)
        ' Stock is written directly, so no stock-in of 2 × 1,200,000,000 = 2,400,000,000 is
        ' recorded; that value is above Int32's 2,147,483,647.
        Baca("update tbproduk set stok=2 where id_produk='" & besar & "'")
        ' The expected total is summed by MySQL over active products and read as Double, so it is
        ' not limited to Int32.
        Dim modal = CDbl(Nilai("select sum(harga_pokok*stok) from tbproduk where status='aktif'"))
        Jalan(Sub()
                  Forms.frmProduk.bMonitor.PerformClick()
                  With Forms.frmMonitor
                      ' The label must match NoRp of the full sum, so the program adds the capital
                      ' without an Int32 overflow.
                      Assert.Equal("Total Modal : " & NoRp(modal), .lTotal.Text)
                      .cGroup.SelectedIndex = 2
                      Assert.Equal("nama_supplier", .dgv.Columns(0).Name.ToLower)
                      .Close()
                  End With
              End Sub)
        ' The large product leaves the active totals so that later runs sum as before.
        Baca("update tbproduk set stok=0, status='NON AKTIF' where id_produk='" & besar & "'")
    End Sub

    <Fact>
    Sub ProdukDieksporDanDiimporKembali()
        Assert.True(Masuk())
        Dim nama = Unik("HP CSV")
        Dim id = TambahProduk(nama, "HP", "NO VENDOR", 2, 1000, 2000)
        ' A backslash in the name comes back as it was.
        Baca("update tbproduk set nama_produk=concat(nama_produk,'\\') where id_produk='" & id & "'")
        nama &= "\"
        ' A new name in the temp folder for each run, which the save dialog gets from NamaFile.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "produk-" & Guid.NewGuid.ToString("N") & ".csv")
        Jalan(Sub()
                  NamaFile.Enqueue(file)
                  Forms.frmProduk.bEkspor.PerformClick()
              End Sub)
        Dim baris = IO.File.ReadAllLines(file).First(Function(l) l.Contains(nama))
        ' Fields are quoted and separated by semicolons, and the line starts with the product id.
        Assert.StartsWith("""" & id & """;", baris)
        ' The file has one line per active product and no header line.
        Assert.Equal(Baca("select count(*) from tbproduk where status='aktif'").Rows(0)(0), CLng(IO.File.ReadAllLines(file).Length))

        ' Back in with a changed price, keeping the other products (Ganti Data: No).
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace(baris, baris.Replace("""2000""", """2500""")))
        Jalan(Sub()
                  NamaFile.Enqueue(file)
                  ' The two boxes the import raises are answered Yes and then No, in this order.
                  Jawaban.Enqueue(DialogResult.Yes)
                  Jawaban.Enqueue(DialogResult.No)
                  Forms.frmProduk.bImpor.PerformClick()
                  Forms.frmProduk.dgv.SetBarisX(id)
                  Assert.Equal(2500, CInt(Forms.frmProduk.dgv.CurrentRow.Cells("harga_jual").Value))
              End Sub)
        Assert.Equal(nama, Nilai("select nama_produk from tbproduk where id_produk='" & id & "'"))
        Assert.Equal(2, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
        ' The import must not add a second HP category.
        Assert.Equal(1L, Nilai("select count(*) from tbkategori where kategori='HP'"))
        IO.File.Delete(file)
    End Sub
End Class
