' Builds one fixed set of products, a customer, a supplier, a second account and sales, purchases,
' stock in and stock out documents, all through the program's own forms. The documents are then
' moved by SQL onto two dates in 2001, and the report pages, their print previews and the Alat
' printouts are checked against totals worked out from those documents. BuatData runs once per
' run, guarded by a shared flag. Every test first calls Siap so it starts logged in as superadmin,
' and Dispose logs out afterwards. Printing goes to a PDF printer, and Cetak reads the output back
' with pdftotext.
Imports MySql.Data.MySqlClient

''' <summary>
''' The report pages (Laporan) and their print previews, on sales, purchases, stock in and stock
''' out made through the program's own transaction forms and then moved to two days of their own.
''' </summary>
Public Class ReportTests
    Implements IDisposable
    ''' <summary>
    ''' Both days are far from today, so the products' opening stock (dated today) falls outside
    ''' every Hari1–Hari2 range the reports use. For example, stock in over the range is 60.000 and
    ''' does not include the 50 units per product.
    ''' </summary>
    Shared ReadOnly Hari1 As New Date(2001, 3, 10)
    Shared ReadOnly Hari2 As New Date(2001, 3, 11)
    ''' <summary>
    ''' Shared, so it survives the new class instance that xUnit creates for each test; the data is
    ''' built once per run.
    ''' </summary>
    Shared Dibuat As Boolean

    ''' <summary>
    ''' Products (their opening stock is stock in of today), then sales, purchases, stock in and
    ''' stock out, each saved through its form and payment dialog; every document then gets day 1
    ''' or day 2 in SQL. Built once for this class.
    ''' </summary>
    Shared Sub BuatData()
        If Dibuat Then Exit Sub
        ' Superadmin creates the master data and the first documents. Later the t7kasir login adds
        ' the documents that the operator filter is tested with.
        Assert.True(Masuk())
        Jalan(Sub()
                  Produk("T7KBL", "KABEL T7", "SUP A T7", "AKSESORIS T7", 10000, 15000)
                  Produk("T7CHG", "CHARGER T7", "SUP B T7", "AKSESORIS T7", 20000, 30000)
                  Produk("T7VCR", "VOUCHER T7", "SUP A T7", "VOUCHER T7", 5000, 6000)
                  With Forms.frmTambahCustomer
                      ShowForm(Forms.frmTambahCustomer, Forms.frmMain)
                      .tID.Text = "OTOMATIS" : .tNama.Text = "TOKO BUDI T7" : .tAlamat.Text = "JL MAWAR" : .tTelp.Text = "0811" : .cLevel.SelectedIndex = 0
                      .bSimpan.PerformClick()
                      .Close()
                  End With
                  With Forms.frmTambahSupplier
                      ShowForm(Forms.frmTambahSupplier, Forms.frmMain)
                      .tID.Text = "OTOMATIS" : .tNama.Text = "SUP A T7" : .tAlamat.Text = "JL MELATI" : .tTelp.Text = "0812"
                      .bSimpan.PerformClick()
                      .Close()
                  End With
                  Forms.frmMain.mnPengaturan.PerformClick()
                  Forms.frmPengaturan.mnAkun.PerformClick()
                  With Forms.frmAdmin
                      .tUser.Text = "t7kasir" : .tpass.Text = "t7pass" : .tpass2.Text = "t7pass" : .clevel.Text = "ADMIN"
                      .bSimpan.PerformClick()
                  End With
                  ' Customer 0 picks combo index 0, which the printouts show as UMUM, and 1 picks
                  ' TOKO BUDI T7. "2*T7KBL" adds two units. Sales are 60.000 + 18.000 + 27.000
                  ' here, plus 24.000 by t7kasir, giving 129.000; cost is 40.000 + 15.000 + 20.000
                  ' + 20.000 = 95.000.
                  Jual(Hari1, 0, "2*T7KBL", "T7CHG")
                  Jual(Hari1, 1, "3*T7VCR")
                  Jual(Hari2, 1, "T7KBL", "2*T7VCR")
                  StokKeluar(Hari1, 0, "2*T7CHG")
                  StokKeluar(Hari2, 1, "T7KBL", "T7VCR")
                  ' Purchases at cost price: 5 × 10.000 = 50.000 and 2 × 20.000 = 40.000; with
                  ' t7kasir's 3 × 5.000 that totals 105.000.
                  Beli(Hari1, 1, "T7KBL", 5)
                  Beli(Hari2, 0, "T7CHG", 2)
                  StokMasuk(Hari1, 1, "T7VCR", 4)
                  StokMasuk(Hari2, 0, "T7CHG", 1)
              End Sub)
        ' Documents saved under this login carry operator t7kasir. There is one of each kind, all
        ' on day 2.
        Assert.True(Masuk("t7kasir", "t7pass"))
        Jalan(Sub()
                  Jual(Hari2, 0, "4*T7VCR")
                  StokKeluar(Hari2, 0, "T7VCR")
                  Beli(Hari2, 1, "T7VCR", 3)
                  StokMasuk(Hari2, 1, "T7KBL", 2)
              End Sub)
        ' Leaves superadmin logged in, the state that Siap also sets up.
        Assert.True(Masuk())
        Dibuat = True
    End Sub

    Shared Sub Produk(kode As String, nama As String, supplier As String, kategori As String, pokok As Integer, jual As Integer)
        With Forms.frmTambahProduk
            ShowForm(Forms.frmTambahProduk, Forms.frmMain)
            .tKode.Text = kode
            .tNama.Text = nama
            .cSupplier.Text = supplier
            .cKategori.Text = kategori
            .tPokok.Text = pokok
            .tJual.Text = jual
            ' Opening stock of 50 for each product, so the sales and stock out below have stock to
            ' draw on.
            .tStok.Text = 50
            .bSimpan.PerformClick()
            .Close()
        End With
    End Sub

    Shared Sub Jual(tgl As Date, customer As Integer, ParamArray cari() As String)
        With Forms.frmTambahJual
            ShowFormX(Forms.frmTambahJual, Forms.frmMain)
            .cCustomer.SelectedIndex = If(customer = 0, 0, .cCustomer.FindStringExact("TOKO BUDI T7"))
            For Each c In cari
                .tCari.Text = c
                ' Takes the first row that the search shows, so each search text must match its
                ' product first.
                .Pilih(.DGV.Rows(0))
            Next
            Tanggali("tbpenjualan", tgl, Sub()
                                     .bSimpan.PerformClick()
                                     ' 100000 paid covers the largest document here, the 60.000
                                     ' sale on day 1.
                                     Forms.frmBayarJual.tBayar.Text = 100000
                                     Forms.frmBayarJual.bSimpan.PerformClick()
                                 End Sub)
            .Close()
        End With
    End Sub

    Shared Sub StokKeluar(tgl As Date, customer As Integer, ParamArray cari() As String)
        With Forms.frmTambahKeluar
            ShowFormX(Forms.frmTambahKeluar, Forms.frmMain)
            .cCustomer.SelectedIndex = If(customer = 0, 0, .cCustomer.FindStringExact("TOKO BUDI T7"))
            For Each c In cari
                .tCari.Text = c
                .Pilih(.DGV.Rows(0))
            Next
            Tanggali("tbkeluar", tgl, Sub()
                                     .bSimpan.PerformClick()
                                     Forms.frmBayarKeluar.tBayar.Text = 100000
                                     Forms.frmBayarKeluar.bSimpan.PerformClick()
                                 End Sub)
            .Close()
        End With
    End Sub

    Shared Sub Beli(tgl As Date, supplier As Integer, kode As String, qty As Integer)
        With Forms.frmTambahBeli
            ShowFormX(Forms.frmTambahBeli, Forms.frmMain)
            .cSupplier.SelectedIndex = If(supplier = 0, 0, .cSupplier.FindStringExact("SUP A T7"))
            .tCari.Text = kode
            .Pilih(.DGV.Rows(0))
            ' Picking a row opens the quantity dialog; its quantity is what the purchase records.
            Forms.frmEditPilihBeli.tQty.Text = qty
            Forms.frmEditPilihBeli.bSimpan.PerformClick()
            Tanggali("tbpembelian", tgl, Sub()
                                     .bSimpan.PerformClick()
                                     Forms.frmBayarBeli.tBayar.Text = 100000
                                     Forms.frmBayarBeli.bSimpan.PerformClick()
                                 End Sub)
            .Close()
        End With
    End Sub

    Shared Sub StokMasuk(tgl As Date, supplier As Integer, kode As String, qty As Integer)
        With Forms.frmTambahMasuk
            ShowFormX(Forms.frmTambahMasuk, Forms.frmMain)
            .cSupplier.SelectedIndex = If(supplier = 0, 0, .cSupplier.FindStringExact("SUP A T7"))
            .tCari.Text = kode
            .Pilih(.DGV.Rows(0))
            Forms.frmEditPilihMasuk.tQty.Text = qty
            Forms.frmEditPilihMasuk.bSimpan.PerformClick()
            Tanggali("tbmasuk", tgl, Sub()
                                     .bSimpan.PerformClick()
                                     Forms.frmBayarMasuk.tBayar.Text = 100000
                                     Forms.frmBayarMasuk.bSimpan.PerformClick()
                                 End Sub)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Saves a document through simpan and moves the one it added in tabel to day tgl.
    ''' </summary>
    Shared Sub Tanggali(tabel As String, tgl As Date, simpan As Action)
        ' Fakturs present before the save. The set difference after it leaves only the documents
        ' this save added, whatever numbering the program uses.
        Dim lama = Baca("select faktur from " & tabel).AsEnumerable.Select(Function(r) CStr(r(0))).ToList
        simpan()
        For Each faktur In Baca("select faktur from " & tabel).AsEnumerable.Select(Function(r) CStr(r(0))).Except(lama)
            ' The faktur comes from the database itself, not from test input. If the save added
            ' nothing, the loop does nothing and the document keeps no date change.
            Ubah("update " & tabel & " set tanggal=@t where faktur='" & faktur & "'", tgl)
        Next
    End Sub

    ''' <summary>
    ''' A statement with parameter @t on the program's main database, outside the program.
    ''' </summary>
    Shared Sub Ubah(sql As String, t As Date)
        ' Connects directly as root to the main database, beside the program's own connection, so
        ' the program only sees the new dates when it next queries.
        Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root;database=" & IdAplikasi & "_dbutama")
            c.Open()
            Dim cmd As New MySqlCommand(sql, c)
            ' The date goes in as a parameter, so no date format is written into the SQL text.
            cmd.Parameters.AddWithValue("@t", t)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Prints through the preview's Cetak button and its print dialog (answered with the PDF
    ''' printer) and returns the text of the PDF printed since, without whitespace (pdftotext's
    ''' columns vary), once it holds marker; Dicetak keeps that text with its spaces, one a gap.
    ''' </summary>
    Shared Dicetak As String
    Shared Function Cetak(pv As clsPreview, marker As String) As String
        ' Output folder of the PDF printer: KASIR_PDF when set, otherwise the PDF folder on the
        ' home drive.
        Dim folder = If(Environment.GetEnvironmentVariable("KASIR_PDF"), Environment.GetEnvironmentVariable("HOMEDRIVE") & "/PDF")
        ' Only PDFs written at or after this moment count, so files from earlier prints are
        ' ignored.
        Dim awal = Now, teks = ""
        ' Queued answer that the print dialog takes to choose the PDF printer.
        NamaFile.Enqueue("PDF")
        pv.bPrint.PerformClick()
        Tunggu(Function()
                   ' Polled by Tunggu. Each new PDF is read again on every poll until one holds
                   ' the marker, because the file may still be incomplete when it first appears.
                   For Each f In IO.Directory.GetFiles(folder, "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) >= awal)
                       ' With -layout and "-" as output, pdftotext writes the page text to
                       ' standard output, and it is read here.
                       Dim pdf = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                       ' Every run of whitespace becomes one space, keeping word breaks in
                       ' Dicetak. teks then drops spaces entirely, so markers are written without
                       ' spaces, e.g. "LaporanPenjualan(Penggabungan)".
                       Dicetak = Text.RegularExpressions.Regex.Replace(pdf.StandardOutput.ReadToEnd, "\s+", " ")
                       teks = Dicetak.Replace(" ", "")
                       If teks.Contains(marker) Then Return True
                   Next
                   Return False
               End Function)
        ' If Tunggu gave up, this fails, showing the last text read (empty when no PDF appeared).
        Assert.Contains(marker, teks)
        Return teks
    End Function

    ''' <summary>
    ''' The Laporan preset with a page tinggi mm high (and the wide right margin these page breaks
    ''' were worked out with) while kerja runs; the dialog's Terapkan builds the preview with it.
    ''' </summary>
    Shared Sub MarginLebar(terapkan As Button, kerja As Action, tinggi As Integer)
        ' The current Laporan preset is changed in place and restored in Finally, even when an
        ' assertion inside kerja fails, so later tests print with the original settings.
        Dim pr = Setting.PrinterLaporan(Setting.PrinterLaporan.CurrentPreset)
        Dim margin = pr.Margins, ukuran = pr.Ukuran
        ' Printing.Margins takes left, right, top, bottom: a 60 right margin and 10 on the other
        ' sides.
        pr.Margins = New Printing.Margins(10, 60, 10, 10)
        pr.Ukuran = New Size(210, tinggi)
        Try
            terapkan.PerformClick()
            kerja()
        Finally
            pr.Margins = margin
            pr.Ukuran = ukuran
        End Try
    End Sub

    ''' <summary>
    ''' The preview a dialog shows, once its pages are drawn (EndPrint numbers them).
    ''' </summary>
    Shared Function Pratinjau(panel As Panel) As clsPreview
        ' Last is the most recently added preview in the panel, the one that the last mode or
        ' refresh built.
        Dim pv = panel.Controls.OfType(Of clsPreview).Last
        ' "/ 99" is the page label before drawing ends. Waiting for it to change ensures the page
        ' count is final before printing or switching mode.
        Assert.True(Tunggu(Function() pv.lPage.Text <> "/ 99"))
        Return pv
    End Function

    ''' <summary>
    ''' Each test logs out at its end, leaving the program at its login as the other tests find it.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        ' Logs out only when the main form is showing, so a test that failed before logging in
        ' still leaves the program at its login.
        Jalan(Sub() If Forms.frmMain.Visible Then Forms.frmMain.mnLogOut.PerformClick())
    End Sub

    Shared Sub PilihOperator(c As ComboBox, nama As String)
        ' FindStringExact returns -1 for a name not in the list, which leaves the combo with no
        ' selection.
        c.SelectedIndex = c.FindStringExact(nama)
    End Sub

    Shared Sub Laporan(menu As Button)
        Forms.frmMain.mnLaporan.PerformClick()
        menu.PerformClick()
    End Sub

    ''' <summary>
    ''' The data, and superadmin logged in (the reports show cost and profit at level 0 only).
    ''' </summary>
    Shared Sub Siap()
        ' BuatData returns at once after the first time. Masuk then logs in again because the
        ' previous test's Dispose logged out.
        BuatData()
        Assert.True(Masuk())
    End Sub

    <Fact>
    Sub SalesPageTotalsTheRangeAndFiltersByTextAndOperator()
        Siap()
        ' Day 2's superadmin sale is the 27.000 one (KABEL 15.000 + 2 × VOUCHER 6.000), at cost
        ' 20.000.
        Dim faktur = CStr(Baca("select faktur from tbpenjualan where tanggal='2001-03-11' and operator='superadmin'").Rows(0)(0))
        Jalan(Sub()
                  Laporan(Forms.frmLaporan.mnJual)
                  With Forms.frmLaporJual
                      .Tgl1.Value = Hari1 : .Tgl2.Value = Hari2
                      .bRefresh.PerformClick()
                      ' 129.000 − 95.000 = 34.000 profit. The count shows shown/total documents.
                      Assert.Equal({"129.000", "95.000", "34.000", "Total Transaksi : 4/4"}, {.tTotal.Text, .tHPP.Text, .tLaba.Text, .lInfo.Text})
                      .tCari.Text = faktur
                      Assert.Equal({"27.000", "20.000", "Total Transaksi : 1/4"}, {.tTotal.Text, .tHPP.Text, .lInfo.Text})
                      ' A search holding a quote matches none of the 4 documents and does not stop
                      ' the page.
                      .tCari.Text = "T7'"
                      Assert.Equal("Total Transaksi : 0/4", .lInfo.Text)
                      .tCari.Text = ""
                      PilihOperator(.cOperator, "t7kasir")
                      ' t7kasir's only sale: 4 × 6.000 = 24.000 at 4 × 5.000 cost.
                      Assert.Equal({"24.000", "20.000", "4.000", "Total Transaksi : 1/4"}, {.tTotal.Text, .tHPP.Text, .tLaba.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "SEMUA")
                      .cFilter.SelectedIndex = 1
                      .tCari.Text = "VOUCHER T7"
                      ' Filter 1 counts item rows: six across the four sales, three of them
                      ' VOUCHER, 18.000 + 12.000 + 24.000 = 54.000.
                      Assert.Equal({"54.000", "Total Transaksi : 3/6"}, {.tTotal.Text, .lInfo.Text})
                      .tCari.Text = ""
                      .cFilter.SelectedIndex = 0
                      ' 1 to 5 March 2001 holds no documents, so the totals fall to 0 and the
                      ' count to 0/0.
                      .Tgl1.Value = Hari1.AddDays(-9) : .Tgl2.Value = Hari1.AddDays(-5)
                      .bRefresh.PerformClick()
                      Assert.Equal({"0", "Total Transaksi : 0/0"}, {.tTotal.Text, .lInfo.Text})
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub PurchasePageTotalsTheRangeAndFiltersByTextAndOperator()
        Siap()
        Jalan(Sub()
                  Laporan(Forms.frmLaporan.mnBeli)
                  With Forms.frmLaporBeli
                      .Tgl1.Value = Hari1 : .Tgl2.Value = Hari2
                      .bRefresh.PerformClick()
                      Assert.Equal({"Total Pembelian : 105.000", "Total Transaksi : 3/3"}, {.lTotal.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "t7kasir")
                      ' t7kasir's purchase is 3 VOUCHER × 5.000.
                      Assert.Equal({"Total Pembelian : 15.000", "Total Transaksi : 1/3"}, {.lTotal.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "SEMUA")
                      .cFilter.SelectedIndex = 1
                      .tCari.Text = "CHARGER T7"
                      ' Only day 2's purchase of 2 CHARGER × 20.000 matches.
                      Assert.Equal({"Total Pembelian : 40.000", "Total Transaksi : 1/3"}, {.lTotal.Text, .lInfo.Text})
                      .tCari.Text = ""
                      .cFilter.SelectedIndex = 0
                      .Tgl1.Value = Hari1.AddDays(-9) : .Tgl2.Value = Hari1.AddDays(-5)
                      .bRefresh.PerformClick()
                      Assert.Equal({"Total Pembelian : 0", "Total Transaksi : 0/0"}, {.lTotal.Text, .lInfo.Text})
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub StockInPageTotalsTheRangeAndFiltersByTextAndOperator()
        Siap()
        Jalan(Sub()
                  Laporan(Forms.frmLaporan.mnMasuk)
                  With Forms.frmLaporMasuk
                      .Tgl1.Value = Hari1 : .Tgl2.Value = Hari2
                      .bRefresh.PerformClick()
                      ' Stock in at cost: VOUCHER 4 × 5.000, CHARGER 1 × 20.000 and KABEL 2 ×
                      ' 10.000, each 20.000.
                      Assert.Equal({"Total Masuk : 60.000", "Total Transaksi : 3/3"}, {.lTotal.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "t7kasir")
                      Assert.Equal({"Total Masuk : 20.000", "Total Transaksi : 1/3"}, {.lTotal.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "SEMUA")
                      .cFilter.SelectedIndex = 1
                      .tCari.Text = "VOUCHER T7"
                      Assert.Equal({"Total Masuk : 20.000", "Total Transaksi : 1/3"}, {.lTotal.Text, .lInfo.Text})
                      .tCari.Text = ""
                      .cFilter.SelectedIndex = 0
                      .Tgl1.Value = Hari1.AddDays(-9) : .Tgl2.Value = Hari1.AddDays(-5)
                      .bRefresh.PerformClick()
                      Assert.Equal({"Total Masuk : 0", "Total Transaksi : 0/0"}, {.lTotal.Text, .lInfo.Text})
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub StockOutPageTotalsTheRangeAndFiltersByTextAndOperator()
        Siap()
        Jalan(Sub()
                  Laporan(Forms.frmLaporan.mnKeluar)
                  With Forms.frmLaporKeluar
                      .Tgl1.Value = Hari1 : .Tgl2.Value = Hari2
                      .bRefresh.PerformClick()
                      ' Stock out at sale price: 2 × 30.000 + (15.000 + 6.000) + 6.000 = 87.000,
                      ' at cost 40.000 + 15.000 + 5.000 = 60.000.
                      Assert.Equal({"87.000", "60.000", "27.000", "Total Transaksi : 3/3"}, {.tTotal.Text, .tHPP.Text, .tLaba.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "t7kasir")
                      Assert.Equal({"6.000", "5.000", "1.000", "Total Transaksi : 1/3"}, {.tTotal.Text, .tHPP.Text, .tLaba.Text, .lInfo.Text})
                      PilihOperator(.cOperator, "SEMUA")
                      .cFilter.SelectedIndex = 1
                      .tCari.Text = "VOUCHER T7"
                      ' The two VOUCHER rows among the four item rows: 2 × 6.000, at 2 × 5.000
                      ' cost.
                      Assert.Equal({"12.000", "10.000", "Total Transaksi : 2/4"}, {.tTotal.Text, .tHPP.Text, .lInfo.Text})
                      .tCari.Text = ""
                      ' A row a unit in the serial view, each at its unit cost.
                      .cFilter.SelectedIndex = 2
                      ' Five units in all (2 CHARGER, 1 KABEL, 2 VOUCHER), so the same totals
                      ' spread over 5 rows.
                      Assert.Equal({"87.000", "60.000", "27.000", "Total Transaksi : 5/5"}, {.tTotal.Text, .tHPP.Text, .tLaba.Text, .lInfo.Text})
                      .cFilter.SelectedIndex = 0
                      .Tgl1.Value = Hari1.AddDays(-9) : .Tgl2.Value = Hari1.AddDays(-5)
                      .bRefresh.PerformClick()
                      Assert.Equal({"0", "Total Transaksi : 0/0"}, {.tTotal.Text, .lInfo.Text})
                  End With
              End Sub)
    End Sub

    ''' <summary>
    ''' Opens the report page with the data's two days and its preview dialog ([F3]), which must
    ''' take those days; shows the modes of urutan with the filter at index filter, then prints
    ''' through periksa and closes the dialog.
    ''' </summary>
    Shared Sub UjiPratinjau(menu As Func(Of Button), halaman As Func(Of Form), dialog As Func(Of frmCetakPenjualan),
                            filter As Integer, urutan As Integer(), periksa As Action(Of frmCetakPenjualan))
        Siap()
        Jalan(Sub()
                  Laporan(menu())
                  ' Finds a control by name anywhere under the page, taking the first match. The
                  ' page and dialog come through functions so they are only read inside Jalan.
                  Dim h = Function(nama As String) halaman().Controls.Find(nama, True)(0)
                  CType(h("Tgl1"), DateTimePicker).Value = Hari1 : CType(h("Tgl2"), DateTimePicker).Value = Hari2
                  CType(h("bPrint"), Button).PerformClick()
                  Dim d = dialog()
                  Try
                      ' Only the date part is compared, since the pickers may also carry a time of
                      ' day.
                      Assert.Equal({Hari1, Hari2}, {d.Tgl1.Value.Date, d.Tgl2.Value.Date})
                      d.cFilter.SelectedIndex = filter
                      ' Each mode builds its own preview, and it must finish drawing before the
                      ' next mode is chosen.
                      For Each m In urutan
                          d.cMode.SelectedIndex = m
                          Pratinjau(d.pPreview)
                      Next
                      periksa(d)
                  Finally
                      ' The dialog is closed even after a failed assertion, so the next test opens
                      ' it fresh.
                      d.Close()
                  End Try
              End Sub)
    End Sub

    <Fact>
    Sub SalesPreviewShowsEveryModeAndPrints()
        UjiPratinjau(Function() Forms.frmLaporan.mnJual, Function() Forms.frmLaporJual, Function() Forms.frmCetakPenjualan, 3, {0, 1, 2},
                     Sub(d)
                         Dim teks = Cetak(Pratinjau(d.pPreview), "LaporanPenjualan(RingkasBerdasarkanNamaCustomer)Tanggal:10Maret2001-11Maret2001")
                         ' TOKO BUDI's sales are 18.000 + 27.000 = 45.000 and UMUM's are 60.000 +
                         ' 24.000 = 84.000. The 13 units are 2 + 1 + 3 + 1 + 2 + 4.
                         Assert.Matches("1\.TOKOBUDIT7.*45\.0002\.UMUM.*84\.000Jumlah:13Total:Rp129\.000Modal:Rp95\.000Laba:Rp34\.000", teks)
                         d.cMode.SelectedIndex = 1
                         ' Refreshing on an empty range has to give a printable preview with zero
                         ' totals.
                         d.Tgl1.Value = Hari1.AddDays(-9) : d.Tgl2.Value = Hari1.AddDays(-5)
                         d.bRefresh.PerformClick()
                         teks = Cetak(Pratinjau(d.pPreview), "LaporanPenjualan(Penggabungan)Tanggal:01Maret2001-05Maret2001")
                         Assert.Contains("Jumlah:0Total:Rp0Modal:Rp0Laba:Rp0", teks)
                         ' Each preview's export replaces the last one's: this range has no rows.
                         Assert.Equal("<table></table>", My.Computer.FileSystem.ReadAllText("C:\Test.xls"))
                     End Sub)
    End Sub

    <Fact>
    Sub PurchasePreviewShowsEveryModeAndPrints()
        ' SUP A bought 5 + 3 = 8 units for 50.000 + 15.000; UMUM bought 2 for 40.000. Digits and
        ' dots in ".*" are unchecked, so pdftotext's columns may fall anywhere.
        UjiPratinjau(Function() Forms.frmLaporan.mnBeli, Function() Forms.frmLaporBeli, Function() Forms.frmCetakPembelian, 3, {0, 1, 2},
                     Sub(d) Assert.Matches("1\.SUPAT7.*8.*65\.0002\.UMUM.*2.*40\.000Jumlah:10TotalModal:Rp105\.000",
                                           Cetak(Pratinjau(d.pPreview), "LaporanPembelian(RingkasBerdasarkanNamaSupplier)Tanggal:10Maret2001-11Maret2001")))
    End Sub

    <Fact>
    Sub StockInPreviewShowsEveryModeAndPrints()
        UjiPratinjau(Function() Forms.frmLaporan.mnMasuk, Function() Forms.frmLaporMasuk, Function() Forms.frmCetakMasuk, 4, {2, 1, 0},
                     Sub(d)
                         d.cMode.SelectedIndex = 1
                         ' Modes run in reverse here, then mode 1 is chosen again, so the print
                         ' reflects a mode chosen after another one. The 7 units are 4 + 2 + 1.
                         Assert.Matches("1\.VOUCHERT7.*4.*20\.0002\.KABELT7.*2.*20\.0003\.CHARGERT7.*1.*20\.000Jumlah:7Total:Rp60\.000",
                                        Cetak(Pratinjau(d.pPreview), "LaporanStokMasuk(Penggabungan)Tanggal:10Maret2001-11Maret2001"))
                     End Sub)
    End Sub

    <Fact>
    Sub StockOutPreviewShowsEveryModeAndPrints()
        UjiPratinjau(Function() Forms.frmLaporan.mnKeluar, Function() Forms.frmLaporKeluar, Function() Forms.frmCetakKeluar, 2, {2, 1, 0},
                     Sub(d)
                         ' AKSESORIS holds 2 CHARGER + 1 KABEL = 3 units, 75.000 at 50.000 cost.
                         ' VOUCHER holds 2 units for 12.000.
                         Assert.Matches("1\.AKSESORIST7.*CHARGERT7.*KABELT7.*Jumlah:3Total:Rp75\.000Modal:Rp50\.000Laba:Rp25\.0002\.VOUCHERT7.*Jumlah:2Total:Rp12\.000.*Jumlah:5Total:Rp87\.000Modal:Rp60\.000Laba:Rp27\.000",
                                        Cetak(Pratinjau(d.pPreview), "LaporanStokKeluar(PengelompokanBerdasarkanKategori)Tanggal:10Maret2001-11Maret2001"))
                         ' Words laid out one by one keep their spaces.
                         Assert.Contains("Laporan Stok Keluar", Dicetak)
                         Assert.Contains("CHARGER T7", Dicetak)
                         ' After three previews, the export file holds a single table.
                         Assert.Single(System.Text.RegularExpressions.Regex.Matches(My.Computer.FileSystem.ReadAllText("C:\Test.xls"), "<table>"))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Printed in groups (Pengelompokan by Faktur) on page heights where, for these rows, the
    ''' last row fits on a page but its group's subtotal does not, or a group's heading does not
    ''' fit under the previous group's subtotal: every row and subtotal is printed and counted once.
    ''' </summary>
    <Fact>
    Sub GroupedReportsPrintEachRowAndSubtotalOnceAcrossPages()
        Siap()
        Jalan(Sub()
                  Laporan(Forms.frmLaporan.mnJual)
                  Forms.frmLaporJual.Tgl1.Value = Hari1 : Forms.frmLaporJual.Tgl2.Value = Hari2 : Forms.frmLaporJual.bPrint.PerformClick()
                  With Forms.frmCetakPenjualan
                      Try
                          ' The group subtotals here are 3/60.000, 3/18.000, 3/27.000 and
                          ' 4/24.000, all different. A subtotal printed on two pages would
                          ' therefore show up as a repeat.
                          MarginLebar(.bRefresh, Sub() SekaliSaja(Cetak(Pratinjau(.pPreview), "LaporanPenjualan(PengelompokanBerdasarkanFaktur)Tanggal:10Maret2001-11Maret2001"), "Jumlah:13Total:Rp129.000"), 103)
                      Finally
                          .Close()
                      End Try
                  End With
                  Laporan(Forms.frmLaporan.mnBeli)
                  Forms.frmLaporBeli.Tgl1.Value = Hari1 : Forms.frmLaporBeli.Tgl2.Value = Hari2 : Forms.frmLaporBeli.bPrint.PerformClick()
                  With Forms.frmCetakPembelian
                      Try
                          MarginLebar(.bRefresh, Sub() SekaliSaja(Cetak(Pratinjau(.pPreview), "LaporanPembelian(PengelompokanBerdasarkanFaktur)Tanggal:10Maret2001-11Maret2001"), "Jumlah:10Total:Rp105.000"), 101)
                      Finally
                          .Close()
                      End Try
                  End With
                  Laporan(Forms.frmLaporan.mnMasuk)
                  Forms.frmLaporMasuk.Tgl1.Value = Hari1 : Forms.frmLaporMasuk.Tgl2.Value = Hari2 : Forms.frmLaporMasuk.bPrint.PerformClick()
                  With Forms.frmCetakMasuk
                      Try
                          MarginLebar(.bRefresh, Sub() SekaliSaja(Cetak(Pratinjau(.pPreview), "LaporanStokMasuk(PengelompokanBerdasarkanFaktur)Tanggal:10Maret2001-11Maret2001"), "Jumlah:7Total:Rp60.000"), 101)
                      Finally
                          .Close()
                      End Try
                  End With
                  Laporan(Forms.frmLaporan.mnKeluar)
                  Forms.frmLaporKeluar.Tgl1.Value = Hari1 : Forms.frmLaporKeluar.Tgl2.Value = Hari2 : Forms.frmLaporKeluar.bPrint.PerformClick()
                  With Forms.frmCetakKeluar
                      Try
                          ' Two page heights for stock out, each checked separately. Its groups
                          ' are 2/60.000, 2/21.000 and 1/6.000.
                          MarginLebar(.bRefresh, Sub() SekaliSaja(Cetak(Pratinjau(.pPreview), "LaporanStokKeluar(PengelompokanBerdasarkanFaktur)Tanggal:10Maret2001-11Maret2001"), "Jumlah:5Total:Rp87.000"), 118)
                          MarginLebar(.bRefresh, Sub() SekaliSaja(Cetak(Pratinjau(.pPreview), "LaporanStokKeluar(PengelompokanBerdasarkanFaktur)Tanggal:10Maret2001-11Maret2001"), "Jumlah:5Total:Rp87.000"), 103)
                      Finally
                          .Close()
                      End Try
                  End With
              End Sub)
    End Sub

    Shared Sub SekaliSaja(teks As String, total As String)
        Assert.Contains(total, teks)
        ' Each "Jumlah…Total…" pair, the grand total included, in printed order.
        Dim subtotal = Text.RegularExpressions.Regex.Matches(teks, "Jumlah:\d+Total:Rp[\d.]+").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value)
        ' Equal only when no pair repeats. This relies on every group having its own pair in this
        ' data; for stock in, for example, the pairs are 4, 1 and 2 units at 20.000 each.
        Assert.Equal(subtotal.Distinct, subtotal)
    End Sub

    <Fact>
    Sub AlatPrintoutsOpenAndPrint()
        Siap()
        Jalan(Sub()
                  Forms.frmMain.mnAlat.PerformClick()
                  With Forms.frmCetakBarcode
                      Assert.True(.Visible)
                      ' The row added to the list's table is what the barcode printout prints. It
                      ' is cleared below so the list is left empty.
                      CType(.listdgv.DataSource, DataTable).Rows.Add("", "T7KBL", "KABEL T7", 15000, 2, "")
                      .bPrint.PerformClick()
                      ' The marker expects the product code printed twice.
                      Assert.Contains("KABELT7", Cetak(Pratinjau(.pPreview), "*T7KBL*T7KBL"))
                      CType(.listdgv.DataSource, DataTable).Rows.Clear()
                  End With
                  Forms.frmAlat.mnCetakStok.PerformClick()
                  With Forms.frmCetakStok
                      .cFilter.SelectedIndex = .cFilter.FindStringExact("AKSESORIS T7")
                      ' Only AKSESORIS T7 products, in order. The digits are the stock figures,
                      ' and "2." is the next row number.
                      Assert.Matches("CHARGERT7\d+\d\.KABELT7", Cetak(Pratinjau(.pPreview), "Filter:AKSESORIST7"))
                  End With
                  Forms.frmAlat.Button1.PerformClick()
                  With Forms.frmCetakHarga
                      ' pilih takes the product that the search shows and adds its price label;
                      ' 30.000 is CHARGER's sale price.
                      .tCari.Text = "T7CHG"
                      .pilih()
                      Assert.Contains("30.000", Cetak(Pratinjau(.pPreview), "CHARGERT7"))
                  End With
                  Forms.frmAlat.mnDaftar.PerformClick()
                  ' The price list runs category, then product, in this order.
                  Assert.Matches("AKSESORIST7.*CHARGERT7.*KABELT7", Cetak(Pratinjau(Forms.frmCetakDaftar.pPreview), "LaporanDaftarHarga"))
              End Sub)
    End Sub
End Class
