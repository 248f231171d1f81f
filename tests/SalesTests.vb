' Drives the sales forms the way a cashier would and then checks the database rows they leave
' behind. Products, customers and phone-credit rows are seeded straight into the main database
' through Isi, with names from Unik so that tests never collide. Each test opens the cashier with
' BukaKasir, feeds the search box through Ketik and Tekan, saves with Bayar or through the form's
' own buttons, and closes with TutupKasir before reading tables back with Nilai or Baca. Isian
' answers InputBox dialogs from a timer, and Cetakan finds the printed PDF for a sale. The shared
' counter nomor and the shared queue antre persist across tests, so Dispose resets the queue, the
' cashier and the login after each test.
Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Sales as the cashier makes them: Transaksi > Penjualan > [F1] Tambah (frmTambahJual) with its
''' dialogs, the sales list (frmPenjualan), phone credit (frmJualPulsa) and the receipts.
''' </summary>
Public Class SalesTests
    Implements IDisposable
    ''' <summary>
    ''' Shared, so it keeps counting across every test of a run; within one run the counter alone
    ''' keeps Unik results apart, even within the same second.
    ''' </summary>
    Private Shared nomor As Integer

    ''' <summary>
    ''' After each test: the cashier closed and the user logged out, as the program starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Answers still queued for input boxes are dropped first, so a timer that Isian left
        ' running has nothing to type into the next test's dialogs.
        antre.Clear()
        TutupKasir()
        ' A Yes is queued only when the main form is shown, right before the log-out click that
        ' asks its question, so no answer is left over when nobody is logged in.
        Jalan(Sub()
                  If Not Forms.frmMain.Visible Then Exit Sub
                  Jawaban.Enqueue(DialogResult.Yes)
                  Forms.frmMain.mnLogOut.PerformClick()
              End Sub)
    End Sub

    ''' <summary>
    ''' A name no other test uses: prefix, run number and a counter.
    ''' </summary>
    Private Shared Function Unik(ByVal awal As String) As String
        ' Ticks are 100 ns, so dividing by 10000000 gives whole seconds and Mod 100000 keeps the
        ' last five digits, with no leading zeros. The counter is padded to three digits: seconds
        ' ending in 54321 on the seventh call turn "X" into "X54321007".
        nomor += 1
        Return awal & (Now.Ticks \ 10000000 Mod 100000) & Format(nomor, "000")
    End Function

    Private Shared Sub Isi(ByVal sql As String)
        Mulai()
        ' Each statement runs on a new connection as root to the "_dbutama" database on the local
        ' server and the application's port. End Using closes the connection even when the
        ' statement throws.
        Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root;database=" & IdAplikasi & "_dbutama")
            c.Open()
            Call New MySqlCommand(sql, c).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A product (id "X...", code "K...") with its serials when given; returns the id.
    ''' </summary>
    Private Shared Function Produk(ByVal nama As String, ByVal pokok As Integer, ByVal jual As Integer, ByVal stok As Integer, Optional ByVal grosir1 As Integer = 0, Optional ByVal grosir2 As Integer = 0, Optional ByVal qty1 As Integer = 0, Optional ByVal qty2 As Integer = 0, Optional ByVal sn() As String = Nothing) As String
        Dim id As String = Unik("X")
        ' Values are formatted straight into the SQL, so names passed here must not contain a
        ' single quote. The code column is "K" plus the id, which is what the tests type in the
        ' search box. csn receives the Boolean as the text "True" or "False".
        Isi(String.Format("insert into tbproduk (id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,harga_grosir_1,harga_grosir_2,qty_grosir_1,qty_grosir_2,stok,csn) values ('{0}','K{0}','{1}','UJI',{2},{3},{4},{5},{6},{7},{8},'{9}')", id, nama, pokok, jual, grosir1, grosir2, qty1, qty2, stok, sn IsNot Nothing))
        ' Each serial becomes its own tbsnproduk row tied to the id. Stock is set separately, and
        ' the callers here pass a stock equal to the number of serials.
        If sn IsNot Nothing Then
            For Each s In sn
                Isi(String.Format("insert into tbsnproduk values ('{0}','{1}')", s, id))
            Next
        End If
        Return id
    End Function

    Private Shared Function Nilai(ByVal sql As String) As Object
        ' Returns the first column of the first row. A query that returns no rows throws at
        ' Rows(0) instead of returning Nothing.
        Return Baca(sql).Rows(0)(0)
    End Function

    ''' <summary>
    ''' The key as the form sees it first (KeyPreview): raises the form's KeyDown.
    ''' </summary>
    Private Shared Sub Tekan(ByVal f As Form, ByVal k As Keys)
        ' OnKeyDown is Protected, so it is reached by reflection on Control and invoked on the
        ' form itself. The form's KeyDown handlers then run whichever control holds the focus.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Types into the search box and presses Enter.
    ''' </summary>
    Private Shared Sub Ketik(ByVal teks As String)
        ' Text such as "2*K" & id gives a quantity and a product code. A bare name opens the
        ' serial or line dialog, as the tests below show.
        Forms.frmTambahJual.tCari.Text = teks
        Tekan(Forms.frmTambahJual, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Logs in and opens the cashier from the sales page, as the user does.
    ''' </summary>
    Private Shared Sub BukaKasir()
        ' Any cashier still open is closed first, so the checks below look at the form that this
        ' click opens.
        TutupKasir()
        ' Masuk must report a successful login before the menu is used.
        Assert.True(Masuk())
        Jalan(Sub()
                  Forms.frmMain.mnTransaksi.PerformClick()
                  Forms.frmPenjualan.bTambah.PerformClick()
                  Assert.True(Forms.frmTambahJual.Visible)
              End Sub)
    End Sub

    ''' <summary>
    ''' Closes the cashier (answering its question); what the closing throws is reported.
    ''' </summary>
    Private Shared Sub TutupKasir()
        Mulai()
        Dim galat As Exception = Nothing
        Jalan(Sub()
                  ' Nothing is done when the cashier is already closed, so no unused Yes is left
                  ' on Jawaban.
                  If Not Forms.frmTambahJual.Visible Then Exit Sub
                  ' Exceptions reported through Application.ThreadException while the form closes
                  ' are kept in galat. The handler is removed right after closing so that it
                  ' catches nothing from later steps, and galat is asserted outside Jalan.
                  Dim catat As Threading.ThreadExceptionEventHandler = Sub(s, e) galat = e.Exception
                  AddHandler Application.ThreadException, catat
                  Forms.frmTambahJual.tCari.Text = ""
                  Jawaban.Enqueue(DialogResult.Yes)
                  Forms.frmTambahJual.Close()
                  RemoveHandler Application.ThreadException, catat
              End Sub)
        Assert.Null(galat)
    End Sub

    ''' <summary>
    ''' [F9] Simpan and a payment; returns the new faktur.
    ''' </summary>
    Private Shared Function Bayar(ByVal jumlah As Long) As String
        ' The count is taken before paying; lama holds it as an Object, so lama + 1 is computed
        ' late-bound. Exactly one new sale row must appear.
        Dim lama As Object = Nilai("select count(*) from tbpenjualan")
        Jalan(Sub()
                  Forms.frmTambahJual.bSimpan.PerformClick()
                  Forms.frmBayarJual.tBayar.Text = jumlah
                  Forms.frmBayarJual.bSimpan.PerformClick()
              End Sub)
        Assert.Equal(lama + 1, Nilai("select count(*) from tbpenjualan"))
        ' The sale just made is taken to be the row with the highest faktur, so this relies on
        ' faktur values sorting in the order that sales are made.
        Return Nilai("select faktur from tbpenjualan order by faktur desc limit 1")
    End Function

    ''' <summary>
    ''' Read by the timer that Isian starts. The timer reads this field rather than a captured copy,
    ''' so replacing the queue also redirects a timer that is still ticking.
    ''' </summary>
    Private Shared antre As New Queue(Of String)

    ''' <summary>
    ''' Answers the next InputBox forms (Mono's has a TextBox and an OK/Cancel pair) in turn; ""
    ''' presses Cancel. Answers left over are dropped by the next call and at the test's end.
    ''' </summary>
    Private Shared Sub Isian(ByVal ParamArray teks() As String)
        antre = New Queue(Of String)(teks)
        ' A Windows Forms timer ticks on the UI thread. It therefore fires while a modal InputBox
        ' runs its own message loop, and it can press that box's buttons.
        Dim jam As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler jam.Tick, Sub()
                                 ' OpenForms is copied to a list first, because pressing OK or
                                 ' Cancel closes a form and would change the collection during the
                                 ' loop.
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     ' Only forms whose type is exactly Form and that have an
                                     ' AcceptButton are answered; forms of any derived class are
                                     ' passed over.
                                     If f.GetType Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing AndAlso antre.Count > 0 Then
                                         Dim t = antre.Dequeue
                                         Cari(Of TextBox)(f).First.Text = t
                                         If t = "" Then CType(f.CancelButton, Button).PerformClick() Else CType(f.AcceptButton, Button).PerformClick()
                                     End If
                                 Next
                                 ' The timer stops at the first tick after the queue empties,
                                 ' including the tick after Dispose has cleared it.
                                 If antre.Count = 0 Then jam.Stop()
                             End Sub
        jam.Start()
    End Sub

    ''' <summary>
    ''' The text of the first PDF printed since sejak that holds ciri, a name only this test uses
    ''' (the printer and its folder are shared, so this waits up to five minutes).
    ''' </summary>
    Private Shared Function Cetakan(ByVal sejak As Date, ByVal ciri As String) As String
        ' KASIR_PDF overrides the folder; otherwise the PDF folder at the root of HOMEDRIVE is
        ' used.
        Dim folder As String = If(Environment.GetEnvironmentVariable("KASIR_PDF"), Environment.GetEnvironmentVariable("HOMEDRIVE") & "/PDF")
        Dim dibaca As New HashSet(Of String)
        Dim batas = Now.AddMinutes(5)
        While Now < batas
            For Each f In IO.Directory.GetFiles(folder, "*.pdf")
                ' Files already read, and files last written before sejak, are skipped.
                If dibaca.Contains(f) OrElse IO.File.GetLastWriteTime(f) < sejak Then Continue For
                ' -layout keeps the columns, so amounts stay on the same line as their labels,
                ' which the regex checks below rely on. The "-" argument sends the text to
                ' standard output.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                ' The output is read to the end before WaitForExit, so a full pipe cannot stall
                ' pdftotext.
                Dim teks = p.StandardOutput.ReadToEnd
                p.WaitForExit()
                ' Only a file that yields text is marked as read. An empty result, such as one
                ' from a PDF still being written, is tried again on the next pass.
                If teks <> "" Then dibaca.Add(f)
                If teks.Contains(ciri) Then Return teks
            Next
            ' The folder is polled every half second until the five minutes pass; the function
            ' then returns "", so the callers' Contains checks fail.
            Threading.Thread.Sleep(500)
        End While
        Return ""
    End Function

    <Fact>
    Sub CashSaleByCodeAndBySearchWithSerials()
        ' Ten cables at 15000 each, and three phones at 1200000 each. The phones' serials are
        ' built from the cable id so that they are unique to this run.
        Dim kabel = Produk(Unik("KABEL "), 10000, 15000, 10)
        Dim hp = Produk(Unik("HP "), 1000000, 1200000, 3, sn:={kabel & "A", kabel & "B", kabel & "C"})
        BukaKasir()
        Jalan(Sub()
                  With Forms.frmTambahJual
                      ' Two cables are added by code, then the phone by the first eight characters
                      ' of its name, which opens the serial dialog.
                      Ketik("2*K" & kabel)
                      Ketik(Nilai("select nama_produk from tbproduk where id_produk='" & hp & "'").ToString.Substring(0, 8))
                      Assert.True(Forms.frmPilihSNJual.Visible)
                      For Each r As DataGridViewRow In Forms.frmPilihSNJual.dgvSN.Rows
                          ' Ticking A and C sells two of the three phones; B stays in stock, which
                          ' the last check confirms.
                          If r.Cells("sn").Value <> kabel & "B" Then r.Cells(0).Value = True
                      Next
                      Forms.frmPilihSNJual.hitung()
                      Forms.frmPilihSNJual.bTambah.PerformClick()
                      ' Two cart lines, cable and phone, and one serial row for each phone sold.
                      Assert.Equal(2, .dtList.Rows.Count)
                      Assert.Equal(2, .dtSNList.Rows.Count)
                  End With
              End Sub)
        ' The total is 2 × 15000 + 2 × 1200000 = 2430000, paid in cash with 2500000.
        Dim ft = Bayar(2500000)
        TutupKasir()
        With Baca("select * from tbpenjualan where faktur='" & ft & "'").Rows(0)
            Assert.Equal(2430000, CInt(!total))
            Assert.Equal(2500000, CInt(!bayar))
            Assert.Equal("Tunai", !pembayaran)
            ' Stored as a time the server reads back (Mono's id-ID separator was '.').
            Assert.Matches("^\d\d:\d\d:\d\d$", CStr(!waktu))
            ' The stored time must be within five minutes of the test clock.
            Assert.True(Math.Abs((TimeSpan.Parse(!waktu) - Now.TimeOfDay).TotalMinutes) < 5)
        End With
        ' Stock falls from 10 − 2 = 8 cables and 3 − 2 = 1 phone. The sold serials A and C move to
        ' tbsnjual, and only B stays in tbsnproduk.
        Assert.Equal(8, CInt(Nilai("select stok from tbproduk where id_produk='" & kabel & "'")))
        Assert.Equal(1, CInt(Nilai("select stok from tbproduk where id_produk='" & hp & "'")))
        Assert.Equal(kabel & "A," & kabel & "C", Nilai("select group_concat(sn order by sn) from tbsnjual where faktur='" & ft & "' and id_produk='" & hp & "'"))
        Assert.Equal(kabel & "B", Nilai("select group_concat(sn) from tbsnproduk where id_produk='" & hp & "'"))
    End Sub

    <Fact>
    Sub HarmlessMistakesLeaveTheCartAsItWas()
        ' A stock of 2, so that asking for both 5 and 3 goes over it.
        Dim id = Produk(Unik("CHARGER "), 40000, 60000, 2)
        BukaKasir()
        ' Messages are cleared so that the counts below cover this test only.
        Pesan.Clear()
        Jalan(Sub()
                  With Forms.frmTambahJual
                      ' An empty search and Simpan on an empty cart.
                      Ketik("")
                      .bSimpan.PerformClick()
                      Assert.False(Forms.frmBayarJual.Visible)
                      ' More than the stock: No keeps it out, Yes sells it anyway.
                      Jawaban.Enqueue(DialogResult.No)
                      Ketik("5*K" & id)
                      Assert.Equal(0, .dtList.Rows.Count)
                      ' Asking for 3 is one short; Yes sells it anyway, and the stock ends at 2 −
                      ' 3 = −1.
                      Jawaban.Enqueue(DialogResult.Yes)
                      Ketik("3*K" & id)
                      Assert.Equal(3, .dtList.Rows(0)("qty"))
                  End With
              End Sub)
        ' Three messages: the empty-cart one and one for each over-stock attempt; only the first
        ' two are checked by text.
        Assert.Equal(3, Pesan.Count)
        Assert.Contains("Tidak ada transaksi", Pesan(0))
        Assert.Contains("Kurang : 3", Pesan(1))
        ' A digit typed over the selected one replaces that digit only.
        Jalan(Sub()
                  Forms.frmTambahJual.bSimpan.PerformClick()
                  With Forms.frmBayarJual
                      .tBayar.Text = 100000
                      ' Focus moves to bBatal and the key press goes to the form, so this checks
                      ' the form's handling of a digit typed over the box's selection. Selecting
                      ' index 1 of "100.000" marks the first 0, and the '8' turns it into
                      ' "180.000", which equals 3 × 60000.
                      .bBatal.Select()
                      .tBayar.Select(1, 1)
                      GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Forms.frmBayarJual, {New KeyPressEventArgs("8"c)})
                      Assert.Equal("180.000", .tBayar.Text)
                      .bSimpan.PerformClick()
                  End With
              End Sub)
        TutupKasir()
        Dim ft As String = Nilai("select faktur from tbpenjualan order by faktur desc limit 1")
        Assert.Equal(180000, CInt(Nilai("select bayar from tbpenjualan where faktur='" & ft & "'")))
        ' The sale paid exactly 180000, and the stock stays at −1.
        Assert.Equal(-1, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
    End Sub

    <Fact>
    Sub WholesaleModePricesByQuantityAndByLevel()
        Dim toko = Unik("TOKO ")
        ' Inserted by column position; the level column is "GROSIR 2".
        Isi("insert into tbcustomer values ('" & Unik("C") & "','" & toko & "','JL GROSIR','0811','GROSIR 2','-')")
        ' SABUN: retail 10000, tier 1 at 9000 from 5 units, tier 2 at 8000 from 10 units. SIKAT:
        ' tier 1 at 4500 from 5 units, tier 2 priced 0.
        Dim a = Produk(Unik("SABUN "), 7000, 10000, 50, 9000, 8000, 5, 10)
        Dim b = Produk(Unik("SIKAT "), 3000, 5000, 50, 4500, 0, 5, 10)
        BukaKasir()
        Jalan(Sub()
                  With Forms.frmTambahJual
                      .bGrosir.PerformClick()
                      Assert.True(.grosir)
                      ' Level Umum: the tier is taken by quantity.
                      Ketik("10*K" & a)
                      Assert.Equal(8000, .dtList.Rows(0)("harga"))
                      ' A Grosir 2 customer: level 2, whose price 0 falls back to tier 1.
                      .cCustomer.Text = toko
                      Assert.Equal("Grosir 2", .cLevel.Text)
                      ' Only 2 units, below the tier-1 quantity of 5, yet the customer's level
                      ' sets the price. SIKAT's tier-2 price of 0 falls back to 4500, and the line
                      ' is stored as level 1.
                      Ketik("2*K" & b)
                      Assert.Equal(4500, .dtList.Rows(1)("harga"))
                      Assert.Equal(1, .dtList.Rows(1)("level"))
                      ' Found by name, the line dialog offers the levels in wholesale mode.
                      Ketik(Nilai("select nama_produk from tbproduk where id_produk='" & a & "'"))
                      Assert.True(Forms.frmEditPilihJual.Visible)
                      Assert.True(Forms.frmEditPilihJual.cLevel.Enabled)
                      ' Index 1 is the level priced at 9000, shown as "9.000".
                      Forms.frmEditPilihJual.cLevel.SelectedIndex = 1
                      Assert.Equal("9.000", Forms.frmEditPilihJual.tJual.Text)
                      ' 1.100 off the one unit added is 100 a unit over the merged 11.
                      Forms.frmEditPilihJual.tDiskon.Text = 1100
                      Forms.frmEditPilihJual.bSimpan.PerformClick()
                      ' The merged line is 11 units at 9000 − 100 = 8900, or 97900; the whole line
                      ' moves from 8000 to 9000.
                      Assert.Equal(11, .dtList.Rows(0)("qty"))
                      Assert.Equal(100, .dtList.Rows(0)("disc_(rp)"))
                      Assert.Equal(97900, .dtList.Rows(0)("subtotal"))
                  End With
              End Sub)
        ' The total is 97900 + 2 × 4500 = 106900, paid with 108000.
        Dim ft = Bayar(108000)
        TutupKasir()
        Assert.Equal(toko, Nilai("select nama_customer from tbpenjualan where faktur='" & ft & "'"))
        Assert.Equal("9000/1,4500/1", Nilai("select group_concat(concat(harga_jual,'/',level) order by id_produk) from tbdetailjual where faktur='" & ft & "'"))
    End Sub

    <Fact>
    Sub ManualLineIsAddedEditedAndSavedWithoutStock()
        Dim id = Produk(Unik("CASE "), 5000, 8000, 4)
        BukaKasir()
        Jalan(Sub()
                  With Forms.frmTambahJual
                      ' One CASE is added by code, so its stock goes from 4 to 3.
                      Ketik("K" & id)
                      .bLain.PerformClick()
                      With Forms.frmLain
                          Assert.True(.Visible)
                          .tNama.Text = "Jasa servis"
                          .tModal.Text = 20000
                          .tJual.Text = 35000
                          .tQty.Text = 2
                          .tDiskon.Text = 5000
                          ' The discount applies per unit: 2 × (35000 − 5000) = 60000.
                          Assert.Equal("60.000", .tTotal.Text)
                          .bSimpan.PerformClick()
                      End With
                      Assert.Equal("#Lain", .dtList.Rows(1)("id_produk"))
                      Assert.Equal(60000, .dtList.Rows(1)("subtotal"))
                      ' Edited again (F2 on the line) it is overwritten, not added.
                      .listDGV.setBaris(1)
                      .cmEdit.PerformClick()
                      Assert.Equal("Jasa servis", Forms.frmLain.tNama.Text)
                      Forms.frmLain.tQty.Text = 3
                      ' Three units give 3 × 30000 = 90000, still on the second of the two rows.
                      Forms.frmLain.bSimpan.PerformClick()
                      Assert.Equal(2, .dtList.Rows.Count)
                      Assert.Equal(90000, .dtList.Rows(1)("subtotal"))
                  End With
              End Sub)
        Dim ft = Bayar(98000)
        TutupKasir()
        ' The profit is 3 × (30000 − 20000) = 30000. The sale total is 8000 + 90000 = 98000, paid
        ' exactly, and only CASE's stock moves.
        Assert.Equal("Jasa servis/Lain-Lain/3/90000/30000", Nilai("select concat(nama_produk,'/',kategori,'/',qty,'/',total,'/',laba) from tbdetailjual where faktur='" & ft & "' and id_produk='#Lain'"))
        Assert.Equal(98000, CInt(Nilai("select total from tbpenjualan where faktur='" & ft & "'")))
        Assert.Equal(3, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
    End Sub

    <Fact>
    Sub CustomerAddedOnTheSpotIsTakenForACreditSale()
        Dim id = Produk(Unik("TAS "), 50000, 80000, 5)
        Dim nama = Unik("BUDI ")
        BukaKasir()
        Jalan(Sub()
                  With Forms.frmTambahJual
                      Ketik("2*K" & id)
                      ' The customer is saved in the add dialog, which bBatal then closes; the
                      ' cashier picks up the new name and address.
                      .bCustomer.PerformClick()
                      With Forms.frmTambahCustomer
                          .tID.Text = "OTOMATIS"
                          .tNama.Text = nama
                          .cLevel.Text = "UMUM"
                          .tAlamat.Text = "JL MAWAR 2"
                          .tTelp.Text = "0812999"
                          .bSimpan.PerformClick()
                          .bBatal.PerformClick()
                      End With
                      Assert.Equal(nama, .cCustomer.Text)
                      Assert.Equal("JL MAWAR 2", .tAlamat.Text)
                      ' Paying less than the total and answering Yes makes it a credit sale.
                      .bSimpan.PerformClick()
                      ' 100000 against 2 × 80000 = 160000; the Yes answers the underpayment
                      ' question, and the credit dialog shows the 60000 still owed.
                      Forms.frmBayarJual.tBayar.Text = 100000
                      Jawaban.Enqueue(DialogResult.Yes)
                      Forms.frmBayarJual.bSimpan.PerformClick()
                      Assert.True(Forms.frmKreditJual.Visible)
                      Assert.Equal(nama, Forms.frmKreditJual.cCustomer.Text)
                      Assert.Equal("60.000", Forms.frmKreditJual.tSisa.Text)
                      Forms.frmKreditJual.bSimpan.PerformClick()
                      Assert.False(Forms.frmBayarJual.Visible)
                  End With
              End Sub)
        TutupKasir()
        ' The newest sale row.
        With Baca("select * from tbpenjualan order by faktur desc limit 1").Rows(0)
            Assert.Equal("Kredit/100000/160000", !pembayaran & "/" & !bayar & "/" & !total)
            Assert.Equal(nama & "/JL MAWAR 2/0812999", !nama_customer & "/" & !alamat_customer & "/" & !telp)
        End With
    End Sub

    ''' <summary>
    ''' Pengaturan > Printer: makes preset the receipt preset.
    ''' </summary>
    Private Shared Sub PilihPreset(ByVal preset As String)
        ' After logging in, Pengaturan opens frmPrinter, where the preset is typed into the combo
        ' and chosen. The saved CurrentPreset must then match.
        Assert.True(Masuk())
        Jalan(Sub()
                  Forms.frmMain.mnPengaturan.PerformClick()
                  Forms.frmPrinter.cPresetStruk.Text = preset
                  Forms.frmPrinter.bPilihPresetStruk.PerformClick()
              End Sub)
        Assert.Equal(preset, Setting.PrinterStruk.CurrentPreset)
    End Sub

    <Fact>
    Sub ReceiptPrintsOnRollAndA4PresetsAndReprintsTheLast()
        Dim nama = Unik("MOUSE ")
        Dim id = Produk(nama, 20000, 32500, 5), pad = Unik("PAD ")
        Dim idPad = Produk(pad, 3000, 5000, 5)
        ' The Default preset is selected first, so the sale prints on the roll layout.
        PilihPreset("Default")
        BukaKasir()
        ' Taken before printing; Cetakan ignores any PDF written earlier.
        Dim mulai = Now
        Pesan.Clear()
        ' In the trial the shop has no name yet (the licence holds empty strings).
        Jalan(Sub()
                  Ketik("2*K" & id)
                  ' A second line of 2: one by code, one found by name with 2.000 off, which is
                  ' 1.000 off each.
                  Ketik("K" & idPad)
                  ' PAD is added once by code and once by name; the name search opens the line
                  ' dialog and merges into the same line of 2.
                  Ketik(pad)
                  Forms.frmEditPilihJual.tDiskon.Text = 2000
                  Forms.frmEditPilihJual.bSimpan.PerformClick()
                  Forms.frmTambahJual.bCetak.PerformClick()
                  Forms.frmBayarJual.tBayar.Text = 78000
                  Forms.frmBayarJual.bSimpan.PerformClick()
              End Sub)
        ' Saving and printing shows only the "Berhasil disimpan" message.
        Assert.Equal({"Berhasil disimpan"}, Pesan)
        TutupKasir()
        Dim ft As String = Nilai("select faktur from tbpenjualan order by faktur desc limit 1")
        ' Found by the mouse's name. The subtotal is 2 × 32500 + 2 × 5000 = 75000, minus 2000
        ' gives 73000, and 78000 − 73000 = 5000 change. The "." in each pattern matches any
        ' character, including the printed thousands separator.
        Dim roll = Cetakan(mulai, nama)
        Assert.Contains(ft, roll)
        Assert.Matches("32.500\s+x\s+2", roll)
        Assert.Matches("Subtotal\s+:\s+75.000", roll)
        Assert.Matches("Potongan\s+:\s+2.000", roll)
        Assert.Matches("Total\s+:\s+73.000", roll)
        Assert.Matches("Kembalian\s+:\s+5.000", roll)
        Assert.Contains("Terima kasih atas kunjungan Anda", roll)
        ' The shop name and the Default preset are restored in Finally, so later tests print as
        ' before even when a check fails.
        Dim toko As String = Lisensi.NamaUsaha
        Try
            Lisensi.NamaUsaha = "TOKO UJI SELULER"
            PilihPreset("Faktur A4")
            BukaKasir()
            mulai = Now
            ' bCetakUlang reprints the last sale on the A4 preset without making a new one, so the
            ' same faktur and mouse name identify it.
            Jalan(Sub() Forms.frmTambahJual.bCetakUlang.PerformClick())
            TutupKasir()
            Dim a4 = Cetakan(mulai, nama)
            Assert.Contains(ft, a4)
            Assert.Contains("Faktur Penjualan", a4)
            Assert.Contains("TOKO UJI SELULER", a4)
            Assert.Contains("Rp 32.500", a4)
            Assert.Matches("Potongan\s+:\s+Rp\s+2.000", a4)
        Finally
            Lisensi.NamaUsaha = toko
            PilihPreset("Default")
        End Try
    End Sub

    <Fact>
    Sub PrinterPresetKeepsFooterAndLogoFlag()
        Dim preset = Unik("Kasir ")
        Assert.True(Masuk())
        Jalan(Sub()
                  Forms.frmMain.mnPengaturan.PerformClick()
                  With Forms.frmPrinter
                      ' Queued before the click, so the timer answers the InputBox that the click
                      ' opens with the new name; Tunggu then waits until the combo shows it.
                      Isian(preset)
                      .bTambahPresetStruk.PerformClick()
                      Tunggu(Function() .cPresetStruk.Text = preset)
                      ' The copy of the first preset shows its footer.
                      Assert.Equal(Setting.PrinterStruk("Default").Footer, .tFooterStruk.Text)
                      .tFooterStruk.Text = "Barang yang sudah dibeli tidak dapat ditukar"
                      .cxLogoStruk.Checked = True
                      .bSimpanStruk.PerformClick()
                      Assert.True(.cxLogoStruk.Checked)
                  End With
              End Sub)
        ' The logo flag is stored as the text "True" in the "_dbsetting" database.
        Assert.Equal("True", Baca("select logo from " & IdAplikasi & "_dbsetting.tbprinterstruk where preset='" & preset & "'").Rows(0)(0))
        Jalan(Sub()
                  ' Read back through Setting: the logo is on, ShowHarga is still set, and the
                  ' footer is kept.
                  With Setting.PrinterStruk(preset)
                      Assert.True(.Logo)
                      Assert.True(.ShowHarga)
                      Assert.Equal("Barang yang sudah dibeli tidak dapat ditukar", .Footer)
                  End With
              End Sub)
        ' Each Test button beside a printer prints a test page on it.
        For Each tombol In New Func(Of Button)() {Function() Forms.frmPrinter.bTestStruk, Function() Forms.frmPrinter.bTestLaporan}
            Dim mulai = Now
            Jalan(Sub() tombol().PerformClick())
            Assert.Contains("tes print", Cetakan(mulai, "tes print"))
        Next
        ' The active preset deleted from under it: the first remaining one becomes the active one.
        Jalan(Sub()
                  ' The new preset is made current and then deleted. Afterwards both the setting
                  ' and the tbprinter row must name the first preset left in tbprinterstruk, and
                  ' Default is made current again.
                  Setting.PrinterStruk.CurrentPreset = preset
                  Setting.PrinterStruk.deletePreset(preset)
                  Dim pertama = Baca("select preset from " & IdAplikasi & "_dbsetting.tbprinterstruk").Rows(0)(0)
                  Assert.Equal(pertama, Setting.PrinterStruk.CurrentPreset)
                  Assert.Equal(pertama, Baca("select preset from " & IdAplikasi & "_dbsetting.tbprinter where printer='tbprinterstruk'").Rows(0)(0))
                  Setting.PrinterStruk.CurrentPreset = "Default"
              End Sub)
    End Sub

    <Fact>
    Sub DeleteSaleRestocksAndPutsSerialsBack()
        ' A phone with two serials and a stock of 2, and five cables.
        Dim hp = Produk(Unik("HP "), 900000, 1100000, 2, sn:={Unik("S"), Unik("S")})
        Dim kabel = Produk(Unik("KABEL "), 10000, 15000, 5)
        BukaKasir()
        ' A sale before it: the one deleted is not the first row of the list.
        Jalan(Sub() Ketik("K" & kabel))
        ' The earlier sale of one cable, at 15000, takes the cable stock from 5 to 4.
        Bayar(15000)
        Jalan(Sub()
                  Ketik("K" & hp)
                  Forms.frmPilihSNJual.dgvSN.Rows(0).Cells(0).Value = True
                  Forms.frmPilihSNJual.hitung()
                  Forms.frmPilihSNJual.bTambah.PerformClick()
                  Ketik("3*K" & kabel)
              End Sub)
        ' One phone and three cables: 1100000 + 3 × 15000 = 1145000. Stock falls to 1 phone and 1
        ' cable.
        Dim ft = Bayar(1145000)
        TutupKasir()
        ' The serial sold is read before the deletion so that its return can be checked.
        Dim sn As String = Nilai("select sn from tbsnjual where faktur='" & ft & "' and id_produk='" & hp & "'")
        Pesan.Clear()
        Jalan(Sub()
                  With Forms.frmPenjualan
                      .bRefresh.PerformClick()
                      Assert.True(.bHapus.Enabled)
                      .dgv.SetBarisX(ft)
                      .bHapus.PerformClick()
                  End With
              End Sub)
        ' Exactly one message, which names the deleted faktur.
        Assert.Single(Pesan)
        Assert.Contains("Hapus Transaksi " & ft, Pesan(0))
        Assert.Equal(0L, Nilai("select count(*) from tbpenjualan where faktur='" & ft & "'"))
        Assert.Equal(0L, Nilai("select count(*) from tbdetailjual where faktur='" & ft & "'"))
        ' The deletion brings the phones back from 1 to 2 and the cables from 1 to 4, leaving the
        ' earlier sale untouched. The serial goes back to tbsnproduk, and tbmasuk gets one row for
        ' each of the two lines.
        Assert.Equal(2, CInt(Nilai("select stok from tbproduk where id_produk='" & hp & "'")))
        Assert.Equal(4, CInt(Nilai("select stok from tbproduk where id_produk='" & kabel & "'")))
        Assert.Equal(1L, Nilai("select count(*) from tbsnproduk where sn='" & sn & "'"))
        Assert.Equal(2L, Nilai("select count(*) from tbmasuk where keterangan like 'Hapus Transaksi " & ft & " %'"))
    End Sub

    <Fact>
    Sub ReturnLineFromSalesListRestocksAndRefusesTooMany()
        Dim id = Produk(Unik("EARPHONE "), 30000, 45000, 6)
        Dim sn = Unik("S"), hp = Produk(Unik("HP "), 900000, 1000000, 1, sn:={sn})
        BukaKasir()
        Jalan(Sub()
                  ' A line with a serial beside it: only that one is returned from the serial view.
                  Ketik("K" & hp)
                  Forms.frmPilihSNJual.dgvSN.Rows(0).Cells(0).Value = True
                  Forms.frmPilihSNJual.hitung()
                  Forms.frmPilihSNJual.bTambah.PerformClick()
                  Ketik("3*K" & id)
              End Sub)
        ' 1000000 + 3 × 45000 = 1135000, which leaves 3 earphones and no phones in stock.
        Dim ft = Bayar(1135000)
        TutupKasir()
        Pesan.Clear()
        Jalan(Sub()
                  With Forms.frmPenjualan
                      .bRefresh.PerformClick()
                      ' In view 1 each row carries faktur and id_produk, so the earphone line is
                      ' selected by matching both.
                      .cFilter.SelectedIndex = 1
                      For Each r As DataGridViewRow In .dgv.Rows
                          If r.Cells("faktur").Value = ft And r.Cells("id_produk").Value = id Then .dgv.CurrentCell = r.Cells(1)
                      Next
                      ' Two of the three earphones are returned: 2 × 45000 = 90000 back, and stock
                      ' goes from 3 to 5.
                      Isian("2")
                      .bHapus.PerformClick()
                      For Each r As DataGridViewRow In .dgv.Rows
                          If r.Cells("faktur").Value = ft And r.Cells("id_produk").Value = id Then .dgv.CurrentCell = r.Cells(1)
                      Next
                      ' One left to return: 2 and -1 are refused and asked again, then cancelled.
                      Isian("2", "-1", "")
                      .bHapus.PerformClick()
                      ' The serial from the serial view: the earphones returned don't count against it.
                      .cFilter.SelectedIndex = 2
                      For Each r As DataGridViewRow In .dgv.Rows
                          If r.Cells("sn").Value = sn Then .dgv.CurrentCell = r.Cells(1)
                      Next
                      ' One phone is returned for 1000000; its stock goes from 0 to 1, and the
                      ' serial goes back to tbsnproduk.
                      Isian("1", "")
                      .bHapus.PerformClick()
                      .cFilter.SelectedIndex = 0
                  End With
              End Sub)
        ' Four messages, in the order the returns were made.
        Assert.Equal(4, Pesan.Count)
        Assert.Contains("Kembali Rp 90.000", Pesan(0))
        Assert.Contains("Qty tidak boleh lebih", Pesan(1))
        Assert.Contains("Harap isi qty dengan benar", Pesan(2))
        Assert.Contains("Kembali Rp 1.000.000", Pesan(3))
        Assert.Equal(5, CInt(Nilai("select stok from tbproduk where id_produk='" & id & "'")))
        Assert.Equal(1, CInt(Nilai("select stok from tbproduk where id_produk='" & hp & "'")))
        Assert.Equal(1L, Nilai("select count(*) from tbsnproduk where sn='" & sn & "' and id_produk='" & hp & "'"))
        ' Ordering by id_produk = hp puts the earphone row (false, 0) before the phone row (true,
        ' 1). The profits are −2 × (45000 − 30000) = −30000 and −(1000000 − 900000) = −100000.
        With Baca("select * from tbpenjualan,tbdetailjual where tbpenjualan.faktur=tbdetailjual.faktur and keterangan like 'Retur Transaksi " & ft & "%' order by id_produk='" & hp & "'")
            Assert.Equal(2, .Rows.Count)
            Assert.Equal("-2/-90000/-30000", .Rows(0)!qty & "/" & .Rows(0)!total & "/" & .Rows(0)!laba)
            Assert.Equal("-1/-1000000/-100000", .Rows(1)!qty & "/" & .Rows(1)!total & "/" & .Rows(1)!laba)
        End With
    End Sub

    <Fact>
    Sub PhoneCreditTopUpSaleAndItsDeletionMoveTheSaldo()
        Dim pulsa = Unik("XL ")
        ' Starts with a balance of 200000.
        Isi("insert into tbpulsa (nama_pulsa,saldo) values ('" & pulsa & "',200000)")
        Dim idp As Integer = Nilai("select id_pulsa from tbpulsa where nama_pulsa='" & pulsa & "'")
        ' A 10000 REGULER denomination, sold at 11500 with a modal_min of 9000.
        Isi("insert into tbnominal (id_pulsa,nominal,jenis,harga,modal_min) values (" & idp & ",'10000','REGULER',11500,9000)")
        BukaKasir()
        Pesan.Clear()
        Jalan(Sub()
                  Forms.frmTambahJual.bPulsa.PerformClick()
                  With Forms.frmJualPulsa
                      Assert.True(.Visible)
                      ' Picking the row here leads to frmTopUp. A top-up of 0 is refused and the
                      ' dialog stays open; 50000 is accepted, taking the balance to 250000.
                      .dgv.SetBarisX(idp)
                      .Pilih(.dgv.CurrentRow)
                      Forms.frmTopUp.tJumlah.Text = 0
                      Forms.frmTopUp.bSimpan.PerformClick()
                      Assert.True(Forms.frmTopUp.Visible)
                      Forms.frmTopUp.tJumlah.Text = 50000
                      Forms.frmTopUp.bSimpan.PerformClick()
                      Assert.False(Forms.frmTopUp.Visible)
                      ' The buy price typed switches the list to the denominations it fits.
                      .tBeli.Text = 9500
                      .dgv.SetBarisX(idp)
                      .Pilih(.dgv.CurrentRow)
                      Forms.frmKetPulsa.tNomer.Text = "08123456789"
                      Forms.frmKetPulsa.bSimpan.PerformClick()
                  End With
                  Assert.False(Forms.frmJualPulsa.Visible)
                  With Forms.frmTambahJual.dtList.Rows(0)
                      Assert.Equal("#Pulsa" & idp, !id_produk)
                      Assert.Equal(pulsa & " REGULER 10000 08123456789", !nama_produk)
                      Assert.Equal("9500/11500", !modal & "/" & !harga)
                  End With
              End Sub)
        Assert.Contains("Harap isi jumlah top up", Pesan(0))
        Dim ft = Bayar(11500)
        TutupKasir()
        ' 250000 − 9500 = 240500: the balance drops by the buy price, not by the sale price.
        Assert.Equal(240500, CInt(Nilai("select saldo from tbpulsa where id_pulsa=" & idp)))
        Jalan(Sub()
                  Forms.frmPenjualan.bRefresh.PerformClick()
                  Forms.frmPenjualan.dgv.SetBarisX(ft)
                  Forms.frmPenjualan.bHapus.PerformClick()
              End Sub)
        ' Deleting the sale gives the 9500 back, returning the balance to 250000.
        Assert.Equal(250000, CInt(Nilai("select saldo from tbpulsa where id_pulsa=" & idp)))
        ' left() shortens each note: 6 characters for "Top Up", 8 for entries starting "Hapus",
        ' and 2 for the others. In id order, the top-up brings in 50000, the sale takes out 9500,
        ' and its deletion brings 9500 back in.
        Assert.Equal("Top Up/50000/0,JL/0/9500,Hapus JL/9500/0", Nilai("select group_concat(concat(left(keterangan,if(keterangan='Top Up',6,if(keterangan like 'Hapus%',8,2))),'/',masuk,'/',keluar) order by id_riwayat) from tbriwayatpulsa where id_pulsa=" & idp))
    End Sub
End Class
