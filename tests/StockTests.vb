' Drives the cashier's purchase, stock-in and stock-out screens end to end, then checks what they
' wrote to the MySQL database and to printed PDF receipts. Each test builds its own products with
' Isi and Produk, under names from Unik, so rows left by other tests don't match its queries. It
' then opens a list page with Halaman or Buka and works the forms inside Jalan blocks, clicking
' buttons and searching through Ketik. Afterwards it reads the tables back with Baca, Nilai and
' Stok, and counts matching receipts with Cetakan. Dispose runs after each test: it closes any
' cashier form still open and then logs out, so the next test starts from the login again.
Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Purchases, stock in and stock out as the user makes them: Transaksi > Pembelian / Stok Masuk /
''' Stok Keluar, [F1] Tambah (frmTambahBeli, frmTambahMasuk, frmTambahKeluar) with their dialogs,
''' the list pages (frmPembelian, frmMasuk, frmKeluar) and the receipts.
''' </summary>
Public Class StockTests
    Implements IDisposable
    ''' <summary>
    ''' Counter shared by every test in the class. Unik raises it on each call, so two names made
    ''' within the same second still differ.
    ''' </summary>
    Private Shared nomor As Integer

    ''' <summary>
    ''' After each test: the cashier forms closed and the user logged out, as the program started.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        ' The cashier forms are closed first and the logout comes last, so the logout click runs
        ' with none of them open.
        Tutup(Function() Forms.frmTambahBeli)
        Tutup(Function() Forms.frmTambahMasuk)
        Tutup(Function() Forms.frmTambahKeluar)
        Jalan(Sub()
                  ' Nothing is done when the main form is hidden. Otherwise Yes is queued in
                  ' Jawaban before the logout click, ready for the confirmation it asks.
                  If Not Forms.frmMain.Visible Then Exit Sub
                  Jawaban.Enqueue(DialogResult.Yes)
                  Forms.frmMain.mnLogOut.PerformClick()
              End Sub)
    End Sub

    ''' <summary>
    ''' A name no other test uses (letters and digits only, as the receipt prints it).
    ''' </summary>
    Private Shared Function Unik(ByVal awal As String) As String
        ' Ticks are 100 ns, so dividing by 10000000 gives whole seconds; Mod 100000 keeps their
        ' last five digits, and the counter follows padded to three digits. With seconds ending
        ' 12345 on the fourth call, Unik("SN") gives "SN12345004". Past 999 the counter simply
        ' takes more digits.
        nomor += 1
        Return awal & (Now.Ticks \ 10000000 Mod 100000) & Format(nomor, "000")
    End Function

    Private Shared Sub Isi(ByVal sql As String)
        ' Each call opens a fresh connection as root to the database named IdAplikasi & "_dbutama"
        ' on the local server at mdlInfo.Port. Several statements joined by ';' run as one
        ' command, which Masukan and Keluaran rely on.
        Mulai()
        Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root;database=" & IdAplikasi & "_dbutama")
            c.Open()
            Call New MySqlCommand(sql, c).ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Nilai(ByVal sql As String) As Long
        ' Takes the first column of the first row and converts it to Long. A query returning no
        ' rows makes Rows(0) throw, so callers ask for count(*) or a column of a known id.
        Return Baca(sql).Rows(0)(0)
    End Function

    Private Shared Function Stok(ByVal id As String) As Long
        ' The id goes into the quoted SQL as it is; this works because Unik ids hold only letters
        ' and digits.
        Return Nilai("select stok from tbproduk where id_produk='" & id & "'")
    End Function

    ''' <summary>
    ''' A product (id "T...", code "K" &amp; id, name "BRG" &amp; id) with its serials; returns the id.
    ''' </summary>
    Private Shared Function Produk(ByVal pokok As Integer, ByVal stok As Integer, ByVal ParamArray sn() As String) As String
        Dim id As String = Unik("T")
        ' Sale price is pokok plus half of pokok by integer division, so 10000 gives 15000 and
        ' 1000000 gives 1500000. csn gets the text True when serials are passed and False
        ' otherwise. stok is written as given, not counted from the serials.
        Isi(String.Format("insert into tbproduk (id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,stok,csn) values ('{0}','K{0}','BRG{0}','UJI',{1},{2},{3},'{4}')", id, pokok, pokok + pokok \ 2, stok, sn.Length > 0))
        ' Each serial gets its own tbsnproduk row with the product id second. A repeated serial
        ' such as "-" is inserted once per occurrence.
        For Each s In sn
            Isi(String.Format("insert into tbsnproduk values ('{0}','{1}')", s, id))
        Next
        Return id
    End Function

    ''' <summary>
    ''' The control named nama on f.
    ''' </summary>
    Private Shared Function K(Of T As Control)(ByVal f As Form, ByVal nama As String) As T
        ' Takes the first control Cari yields for f with that name. First throws when none
        ' matches, which fails the test at once.
        Return Cari(Of T)(f).First(Function(c) c.Name = nama)
    End Function

    Private Shared Sub Tekan(ByVal f As Form, ByVal k As Keys)
        ' OnKeyDown is protected, so it is reached through reflection and invoked on the form
        ' itself. This raises the form's KeyDown handlers with k, as if the key had been pressed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Types into the search box of a cashier form, waits for the result list and presses Enter.
    ''' </summary>
    Private Shared Sub Ketik(ByVal f As Form, ByVal teks As String)
        Dim hasil = K(Of DataGridView)(f, "DGV")
        ' Setting the text starts the search; the grid is fetched beforehand so the wait below can
        ' watch it.
        K(Of TextBox)(f, "tCari").Text = teks
        ' The search counts as finished when the result grid is hidden or has a current row. Enter
        ' is pressed only after that, so it acts on the result.
        Tunggu(Function() Not hasil.Visible OrElse hasil.CurrentRow IsNot Nothing)
        Tekan(f, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Logs in and opens Transaksi > the list page of menu (mnBeli, mnMasuk, mnKeluar).
    ''' </summary>
    Private Shared Sub Halaman(ByVal menu As String)
        ' Masuk must succeed before the menus can be used. The Transaksi menu opens frmTransaksi,
        ' and the named button there opens the list page.
        Assert.True(Masuk())
        Jalan(Sub()
                  Forms.frmMain.mnTransaksi.PerformClick()
                  K(Of Button)(Forms.frmTransaksi, menu).PerformClick()
              End Sub)
    End Sub

    ''' <summary>
    ''' The list page of menu, then its [F1] Tambah, which opens the cashier form.
    ''' </summary>
    Private Shared Function Buka(ByVal menu As String, ByVal tambah As Func(Of Button), ByVal kasir As Func(Of Form)) As Form
        Halaman(menu)
        Dim f As Form = Nothing
        ' f is assigned inside the Jalan block and read after it. The assert fails the test if
        ' Tambah did not show the cashier form.
        Jalan(Sub()
                  tambah().PerformClick()
                  f = kasir()
                  Assert.True(f.Visible)
              End Sub)
        Return f
    End Function

    Private Shared Sub Tutup(ByVal kasir As Func(Of Form))
        Jalan(Sub()
                  Dim f = kasir()
                  ' A form already closed is left alone. Otherwise the search box is emptied, then
                  ' Yes is queued before Close for the question closing may ask.
                  If Not f.Visible Then Exit Sub
                  K(Of TextBox)(f, "tCari").Text = ""
                  Jawaban.Enqueue(DialogResult.Yes)
                  f.Close()
              End Sub)
    End Sub

    ''' <summary>
    ''' Filters a list page and waits until the row holding teks in kolom is current.
    ''' </summary>
    Private Shared Sub Baris(ByVal tCari As TextBox, ByVal dgv As DataGridView, ByVal teks As String, ByVal kolom As String)
        tCari.Text = teks
        ' The check uses Contains, not equality, so teks only has to be part of the cell. The
        ' assert fails if the filtered list never makes such a row current.
        Assert.True(Tunggu(Function() dgv.CurrentRow IsNot Nothing AndAlso CStr(dgv.CurrentRow.Cells(kolom).Value).Contains(teks)))
    End Sub

    ''' <summary>
    ''' Clicks the row holding teks in column kolom of a list page showing all rows.
    ''' </summary>
    Private Shared Sub Klik(ByVal tCari As TextBox, ByVal dgv As DataGridView, ByVal teks As String, ByVal kolom As String)
        tCari.Text = ""
        ' The filter is cleared so the full list loads. Once the wait finds the row, setting
        ' CurrentCell to its second cell makes it the current row, which the delete button clicked
        ' after Klik acts on.
        Assert.True(Tunggu(Function() dgv.Rows.Cast(Of DataGridViewRow).Any(Function(g) CStr(g.Cells(kolom).Value) = teks)))
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(g) CStr(g.Cells(kolom).Value) = teks).Cells(1)
    End Sub

    ''' <summary>
    ''' Answers the next InputBox forms (Mono's has a TextBox and an OK/Cancel pair) in turn.
    ''' </summary>
    Private Shared Sub Isian(ByVal ParamArray teks() As String)
        Dim antre As New Queue(Of String)(teks)
        ' A Windows Forms timer ticks on the UI message loop, which keeps running while an
        ' InputBox is shown modally. So a timer started before the click still answers the box
        ' that the click opens.
        Dim jam As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler jam.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     ' Only a form whose type is exactly Form, not one of the
                                     ' program's subclasses, and that has an accept button is
                                     ' treated as an InputBox. Its first TextBox gets the next
                                     ' answer and OK is clicked. One tick may answer several open
                                     ' boxes, in OpenForms order.
                                     If f.GetType Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing AndAlso antre.Count > 0 Then
                                         Cari(Of TextBox)(f).First.Text = antre.Dequeue
                                         CType(f.AcceptButton, Button).PerformClick()
                                     End If
                                 Next
                                 ' The timer stops once the queue is empty. Isian("5", "1")
                                 ' therefore answers two boxes in turn and leaves nothing for
                                 ' later prompts.
                                 If antre.Count = 0 Then jam.Stop()
                             End Sub
        jam.Start()
    End Sub

    ''' <summary>
    ''' How many PDFs printed since sejak hold every text (the printer queue is shared, so this waits
    ''' up to five minutes for n of them).
    ''' </summary>
    Private Shared Function Cetakan(ByVal sejak As Date, ByVal n As Integer, ByVal ParamArray teks() As String) As Integer
        ' KASIR_PDF names the folder the printed PDFs land in; without it, the PDF folder on
        ' HOMEDRIVE is used.
        Dim folder As String = If(Environment.GetEnvironmentVariable("KASIR_PDF"), Environment.GetEnvironmentVariable("HOMEDRIVE") & "/PDF")
        ' Maps each file already read to whether it held every text, so a file is converted only
        ' once per call.
        Dim dibaca As New Dictionary(Of String, Boolean)
        Dim batas = Now.AddMinutes(5)
        Do
            For Each f In IO.Directory.GetFiles(folder, "*.pdf")
                ' Files written before sejak come from earlier prints and are skipped.
                If dibaca.ContainsKey(f) OrElse IO.File.GetLastWriteTime(f) < sejak Then Continue For
                ' pdftotext writes the text to standard output, because of the '-'. The output is
                ' read to its end before waiting for the process to exit.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim isi = p.StandardOutput.ReadToEnd
                p.WaitForExit()
                ' Empty output is not recorded, so a file that gives no text yet is read again on
                ' the next pass.
                If isi <> "" Then dibaca(f) = teks.All(Function(t) isi.Contains(t))
            Next
            ' Stops as soon as n matching files are found, or when the five minutes run out,
            ' checking every half second. The count returned can be above n, so Assert.Equal(1,
            ' ...) also fails when two receipts match.
            If dibaca.Values.Where(Function(v) v).Count >= n Then Exit Do
            Threading.Thread.Sleep(500)
        Loop While Now < batas
        Return dibaca.Values.Where(Function(v) v).Count
    End Function

    ''' <summary>
    ''' A new supplier through the cashier form's + button, then chosen in its supplier box.
    ''' </summary>
    Private Shared Sub SupplierBaru(ByVal f As Form, ByVal nama As String)
        Jalan(Sub()
                  ' Button2 is the cashier form's + button. The dialog's ID box gets the value
                  ' kept in its Tag, and bBatal closes the dialog after the save.
                  K(Of Button)(f, "Button2").PerformClick()
                  With Forms.frmTambahSupplier
                      .tID.Text = .tID.Tag
                      .tNama.Text = nama
                      .tAlamat.Text = "JL" & nama
                      .tTelp.Text = "0812"
                      .bSimpan.PerformClick()
                      .bBatal.PerformClick()
                  End With
                  ' FindStringExact gives the index of the new supplier's name, and selecting that
                  ' index makes it the chosen supplier.
                  Dim c = K(Of ComboBox)(f, "cSupplier")
                  c.SelectedIndex = c.FindStringExact(nama)
              End Sub)
    End Sub

    <Fact>
    Sub PurchaseByCodeAndSearchWithSerialsForANewSupplierPrintsAndReprints()
        ' kabel has no serials and stock 5; hp has one serial of its own and stock 1, so the two
        ' serials bought here are new.
        Dim kabel = Produk(10000, 5), hp = Produk(1000000, 1, Unik("SN"))
        Dim sup = Unik("SUP"), sn1 = Unik("SN"), sn2 = Unik("SN"), sejak = Now
        Dim f = Buka("mnBeli", Function() Forms.frmPembelian.bTambah, Function() Forms.frmTambahBeli)
        SupplierBaru(f, sup)
        Jalan(Sub()
                  ' An empty search must add no line.
                  Ketik(f, "")
                  Assert.Equal(0, Forms.frmTambahBeli.dtList.Rows.Count)
                  ' The quantity prefix fills the line dialog's quantity and total.
                  Ketik(f, "3*K" & kabel)
                  ' 3 × the cost of 10000 shows as 30.000, with dots as thousands separators.
                  Assert.Equal({"3", "30.000"}, {Forms.frmEditPilihBeli.tQty.Text, Forms.frmEditPilihBeli.tTotal.Text})
                  Forms.frmEditPilihBeli.bSimpan.PerformClick()
                  ' Picked twice, one serial each time: the line of 2 keeps both.
                  For Each s In {sn1, sn2}
                      Ketik(f, "BRG" & hp)
                      Forms.frmEditPilihBeli.tSN.Text = s
                      Forms.frmEditPilihBeli.bSN.PerformClick()
                      Forms.frmEditPilihBeli.bSimpan.PerformClick()
                  Next
                  ' bCetak opens the payment dialog, where 2000000 is paid against the total.
                  Forms.frmTambahBeli.bCetak.PerformClick()
                  Forms.frmBayarBeli.tBayar.Text = 2000000
                  Forms.frmBayarBeli.bSimpan.PerformClick()
              End Sub)
        Dim r = Baca("select * from tbpembelian where nama_supplier='" & sup & "'").Rows(0)
        ' Total is 3 × 10000 for kabel plus 2 × 1000000 for the two serials of hp, which is
        ' 2030000. bayar keeps what was typed.
        Assert.Equal({2030000L, 2000000L}, {CLng(r("total")), CLng(r("bayar"))})
        Assert.Equal("JL" & sup, r("alamat_supplier"))
        Assert.Matches("^\d\d:\d\d:\d\d$", r("waktu"))
        Assert.NotEqual("00:00", Left(r("waktu"), 5))
        ' Stock rises by the bought quantities: 5 + 3 = 8 and 1 + 2 = 3.
        Assert.Equal({8L, 3L}, {Stok(kabel), Stok(hp)})
        Assert.Equal(2, Nilai("select count(*) from tbsnbeli where faktur='" & r("faktur") & "' and sn in ('" & sn1 & "','" & sn2 & "')"))
        Assert.Equal(2, Nilai("select count(*) from tbsnproduk where id_produk='" & hp & "' and sn in ('" & sn1 & "','" & sn2 & "')"))
        Assert.Equal(3, Nilai("select pembelian from tbmutasi where nomer='" & r("faktur") & "' and id_produk='" & kabel & "'"))
        ' Exactly one receipt since sejak must hold the invoice, the supplier and the first
        ' serial. After the reprint the first file still matches too, hence 2.
        Assert.Equal(1, Cetakan(sejak, 1, r("faktur"), sup, sn1))
        Jalan(Sub() Forms.frmTambahBeli.bCetakUlang.PerformClick())
        Assert.Equal(2, Cetakan(sejak, 2, r("faktur"), sup, sn1))
    End Sub

    <Fact>
    Sub StockInByCodeAndSearchWithSerialsForANewSupplierPrints()
        ' kabel starts at stock 2, and hp at 0 with one serial of its own.
        Dim kabel = Produk(10000, 2), hp = Produk(1000000, 0, Unik("SN"))
        Dim sup = Unik("SUP"), sn1 = Unik("SN"), sejak = Now
        Dim f = Buka("mnMasuk", Function() Forms.frmMasuk.bTambah, Function() Forms.frmTambahMasuk)
        SupplierBaru(f, sup)
        Jalan(Sub()
                  Ketik(f, "4*K" & kabel)
                  Assert.Equal({"4", "40.000"}, {Forms.frmEditPilihMasuk.tQty.Text, Forms.frmEditPilihMasuk.tTotal.Text})
                  Forms.frmEditPilihMasuk.bSimpan.PerformClick()
                  Ketik(f, "BRG" & hp)
                  Forms.frmEditPilihMasuk.tSN.Text = sn1
                  Forms.frmEditPilihMasuk.bSN.PerformClick()
                  Forms.frmEditPilihMasuk.bSimpan.PerformClick()
                  Forms.frmTambahMasuk.bCetak.PerformClick()
                  Forms.frmBayarMasuk.tBayar.Text = 1100000
                  Forms.frmBayarMasuk.bSimpan.PerformClick()
              End Sub)
        Dim r = Baca("select * from tbmasuk where nama_supplier='" & sup & "'").Rows(0)
        ' 4 × 10000 + 1 × 1000000 = 1040000, with 1100000 paid.
        Assert.Equal({1040000L, 1100000L}, {CLng(r("total")), CLng(r("bayar"))})
        ' 2 + 4 = 6 and 0 + 1 = 1.
        Assert.Equal({6L, 1L}, {Stok(kabel), Stok(hp)})
        Assert.Equal(1, Nilai("select count(*) from tbsnmasuk where faktur='" & r("faktur") & "' and sn='" & sn1 & "'"))
        Assert.Equal(1, Nilai("select count(*) from tbsnproduk where id_produk='" & hp & "' and sn='" & sn1 & "'"))
        Assert.Equal(4, Nilai("select masuk from tbmutasi where nomer='" & r("faktur") & "' and id_produk='" & kabel & "'"))
        Assert.Equal(1, Cetakan(sejak, 1, r("faktur"), sup, "1.040.000"))
    End Sub

    <Fact>
    Sub StockOutByCodeSerialAndSearchForANewCustomerPrintsAndReprints()
        Dim snA = Unik("SN"), snB = Unik("SN")
        ' hp holds stock 2 with serials snA and snB, so both can be sold.
        Dim kabel = Produk(10000, 5), hp = Produk(1000000, 2, snA, snB)
        Dim cust = Unik("CUS"), sejak = Now
        Dim f = Buka("mnKeluar", Function() Forms.frmKeluar.bTambah, Function() Forms.frmTambahKeluar)
        ' Pesan is emptied here so the later Contains only sees messages from this sale.
        Pesan.Clear()
        Jalan(Sub()
                  Forms.frmTambahKeluar.bCustomer.PerformClick()
                  With Forms.frmTambahCustomer
                      .tID.Text = .tID.Tag
                      .tNama.Text = cust
                      .cLevel.SelectedIndex = 0
                      .tAlamat.Text = "JL" & cust
                      .tTelp.Text = "0877"
                      .bSimpan.PerformClick()
                      .bBatal.PerformClick()
                  End With
                  ' After the save, the cashier form must already have the new customer chosen.
                  Assert.Equal(cust, Forms.frmTambahKeluar.cCustomer.Text)
                  Ketik(f, "2*K" & kabel)
                  ' Typing snA adds hp through that serial; searching by name then opens
                  ' frmPilihSNkeluar to pick the other one.
                  Ketik(f, snA)
                  Ketik(f, "BRG" & hp)
                  With Forms.frmPilihSNkeluar
                      ' The first column of snB's row in the dialog's table is set to True, which
                      ' ticks it. hitung runs before bTambah adds the ticked serial.
                      CType(.dgvSN.DataSource, DataTable).Select("sn='" & snB & "'")(0)(0) = True
                      .hitung()
                      .bTambah.PerformClick()
                  End With
                  ' A quantity above stock asks first; No leaves the line as it was.
                  Forms.frmTambahKeluar.listDGV.setBaris(0)
                  ' Row 0 is the kabel line, whose stock is 5, and 9 is more than that.
                  Forms.frmTambahKeluar.cmEdit.PerformClick()
                  Forms.frmEditPilihKeluar.tQty.Text = 9
                  Jawaban.Enqueue(DialogResult.No)
                  Forms.frmEditPilihKeluar.bSimpan.PerformClick()
                  Forms.frmEditPilihKeluar.Close()
                  ' kabel is still 2, and hp has 2 from snA and snB.
                  Assert.Equal({2, 2}, Forms.frmTambahKeluar.dtList.Rows.Cast(Of DataRow).Select(Function(d) CInt(d("qty"))).ToArray)
                  Forms.frmTambahKeluar.bCetak.PerformClick()
                  Forms.frmBayarKeluar.tBayar.Text = 1000000
                  Forms.frmBayarKeluar.bSimpan.PerformClick()
              End Sub)
        ' The question named the stock left for kabel, 5.
        Assert.Contains(Pesan, Function(p) p.StartsWith("Sisa stok tinggal : 5"))
        Dim r = Baca("select * from tbkeluar where nama_customer='" & cust & "'").Rows(0)
        ' At sale prices, 2 × 15000 + 2 × 1500000 = 3030000, with 1000000 paid.
        Assert.Equal({3030000L, 1000000L}, {CLng(r("total")), CLng(r("bayar"))})
        Assert.Equal("JL" & cust, r("alamat_customer"))
        ' 5 − 2 = 3 and 2 − 2 = 0. Both serials leave tbsnproduk and are stored in tbsnkeluar
        ' under this invoice.
        Assert.Equal({3L, 0L}, {Stok(kabel), Stok(hp)})
        Assert.Equal(0, Nilai("select count(*) from tbsnproduk where id_produk='" & hp & "'"))
        Assert.Equal(2, Nilai("select count(*) from tbsnkeluar where faktur='" & r("faktur") & "' and id_produk='" & hp & "'"))
        Assert.Equal(2, Nilai("select keluar from tbmutasi where nomer='" & r("faktur") & "' and id_produk='" & kabel & "'"))
        Assert.Equal(1, Cetakan(sejak, 1, r("faktur"), cust, snB))
        ' The reprint takes the last stock-out, the one just saved, whatever else tbkeluar holds.
        Dim sejak2 = Now
        Jalan(Sub() Forms.frmTambahKeluar.bCetakUlang.PerformClick())
        ' sejak2 leaves out the first receipt, so exactly one newer file must match.
        Assert.Equal(1, Cetakan(sejak2, 1, r("faktur"), cust))
    End Sub

    <Fact>
    Sub SerialsOfASavedPurchaseOrStockInAreNotSavedAgainWithTheNext()
        For Each menu In {"mnBeli", "mnMasuk"}
            ' Both products start at stock 0; hp has a serial of its own, and sn1 is new.
            Dim hp = Produk(1000, 0, Unik("SN")), kabel = Produk(100, 0), sn1 = Unik("SN")
            Dim f As Form, edit As Func(Of Form), bayar As Func(Of Form), tabel = If(menu = "mnBeli", "tbsnbeli", "tbsnmasuk")
            If menu = "mnBeli" Then
                f = Buka(menu, Function() Forms.frmPembelian.bTambah, Function() Forms.frmTambahBeli)
                edit = Function() Forms.frmEditPilihBeli
                bayar = Function() Forms.frmBayarBeli
            Else
                f = Buka(menu, Function() Forms.frmMasuk.bTambah, Function() Forms.frmTambahMasuk)
                edit = Function() Forms.frmEditPilihMasuk
                bayar = Function() Forms.frmBayarMasuk
            End If
            Jalan(Sub()
                      For Each id In {hp, kabel}
                          Ketik(f, "K" & id)
                          If id = hp Then K(Of TextBox)(edit(), "tSN").Text = sn1 : K(Of Button)(edit(), "bSN").PerformClick()
                          K(Of Button)(edit(), "bSimpan").PerformClick()
                          ' Each product is saved as its own transaction: the line's bSimpan, then
                          ' the cashier form's, then the payment dialog's. The second save
                          ' therefore runs after sn1 is already stored.
                          K(Of Button)(f, "bSimpan").PerformClick()
                          K(Of Button)(bayar(), "bSimpan").PerformClick()
                      Next
                  End Sub)
            ' sn1 must appear once in the transaction's serial table and once in tbsnproduk.
            ' kabel, bought without a serial, gets exactly one tbsnproduk row.
            Assert.Equal(1, Nilai("select count(*) from " & tabel & " where sn='" & sn1 & "'"))
            Assert.Equal(1, Nilai("select count(*) from tbsnproduk where sn='" & sn1 & "'"))
            Assert.Equal(1, Nilai("select count(*) from tbsnproduk where id_produk='" & kabel & "'"))
            ' The cashier form is closed before the next menu's round opens another.
            Tutup(Function() f)
            Next
    End Sub

    <Fact>
    Sub MarkupTickedWhenAddingAveragesTheCost()
        For Each menu In {"mnBeli", "mnMasuk"}
            Dim id = Produk(1000, 4)
            Dim f As Form, edit As Func(Of Form), bayar As Func(Of Form)
            If menu = "mnBeli" Then
                f = Buka(menu, Function() Forms.frmPembelian.bTambah, Function() Forms.frmTambahBeli)
                edit = Function() Forms.frmEditPilihBeli
                bayar = Function() Forms.frmBayarBeli
            Else
                f = Buka(menu, Function() Forms.frmMasuk.bTambah, Function() Forms.frmTambahMasuk)
                edit = Function() Forms.frmEditPilihMasuk
                bayar = Function() Forms.frmBayarMasuk
            End If
            Jalan(Sub()
                      Ketik(f, "K" & id)
                      ' Two units at a new cost of 1600, with cxMarkup ticked.
                      K(Of TextBox)(edit(), "tBaru").Text = 1600
                      K(Of TextBox)(edit(), "tQty").Text = 2
                      K(Of CheckBox)(edit(), "cxMarkup").Checked = True
                      K(Of Button)(edit(), "bSimpan").PerformClick()
                      K(Of Button)(f, "bSimpan").PerformClick()
                      K(Of Button)(bayar(), "bSimpan").PerformClick()
                  End Sub)
            ' (4 x 1000 + 2 x 1600) / 6
            Assert.Equal({1200L, 6L}, {Nilai("select harga_pokok from tbproduk where id_produk='" & id & "'"), Stok(id)})
            ' Closed here so the next round's Buka starts from the list page.
            Tutup(Function() f)
            Next
    End Sub

    <Fact>
    Sub ANonSerialLineAfterASerialLineKeepsItsQuantityEditable()
        Dim sn1 = Unik("SN"), hp = Produk(1000, 1, sn1), kabel = Produk(100, 5)
        Dim f = Buka("mnKeluar", Function() Forms.frmKeluar.bTambah, Function() Forms.frmTambahKeluar)
        Jalan(Sub()
                  ' Typing the serial adds hp and shows the serial grid. Picking kabel by code
                  ' after it must hide the grid and leave its quantity box enabled.
                  Ketik(f, sn1)
                  Assert.True(Forms.frmTambahKeluar.dgvSN.Visible)
                  Ketik(f, "K" & kabel)
                  Assert.False(Forms.frmTambahKeluar.dgvSN.Visible)
                  Forms.frmTambahKeluar.cmEdit.PerformClick()
                  Assert.True(Forms.frmEditPilihKeluar.tQty.Enabled)
                  Forms.frmEditPilihKeluar.Close()
              End Sub)
        Tutup(Function() f)
        f = Buka("mnBeli", Function() Forms.frmPembelian.bTambah, Function() Forms.frmTambahBeli)
        Jalan(Sub()
                  Ketik(f, "K" & hp)
                  Forms.frmEditPilihBeli.tSN.Text = Unik("SN")
                  Forms.frmEditPilihBeli.bSN.PerformClick()
                  Forms.frmEditPilihBeli.bSimpan.PerformClick()
                  Ketik(f, "K" & kabel)
                  Forms.frmEditPilihBeli.bSimpan.PerformClick()
                  ' cmTambah acts on the current line, kabel at row 1, which must then hold 2.
                  Forms.frmTambahBeli.cmTambah.PerformClick()
                  Assert.Equal(2, Forms.frmTambahBeli.dtList.Rows(1)("qty"))
              End Sub)
    End Sub

    ''' <summary>
    ''' A saved purchase or stock in as the cashier forms write it: one line of a product with
    ''' serial sn, listed after another one; returns the product id.
    ''' </summary>
    Private Shared Function Masukan(ByVal tabel As String, ByVal faktur As String, ByVal sn As String) As String
        ' detail is the table suffix: beli for tbpembelian, masuk otherwise.
        Dim id = Produk(1000, 1, sn), detail = If(tabel = "tbpembelian", "beli", "masuk")
        ' Two header rows go in: faktur at 10:00 with supplier "SUP" & faktur, and "A" & faktur at
        ' 09:00 for UMUM. Then come one detail line of qty 1 at cost 1000 and one serial row
        ' (faktur, sn, id), matching the product made with stock 1 and that serial.
        Isi(String.Format("insert into {0} (faktur,tanggal,waktu,total,bayar,pembayaran,nama_supplier,alamat_supplier,telp,keterangan,operator) values ('{1}',curdate(),'10:00:00',1000,1000,'Tunai','SUP{1}','-','-','-','superadmin'),('A{1}',curdate(),'09:00:00',0,0,'Tunai','UMUM','-','-','-','superadmin');" &
                          "insert into tbdetail{2} (faktur,id_produk,nama_produk,kategori,kode_produk,harga_pokok,harga_jual,qty,total) values ('{1}','{3}','BRG{3}','UJI','K{3}',1000,1500,1,1000);" &
                          "insert into tbsn{2} values ('{1}','{4}','{3}')", tabel, faktur, detail, id, sn))
        Return id
    End Function

    <Fact>
    Sub DeletingAPurchaseOrStockInTakesItsStockAndSerialsBackOut()
        ' The purchase list opens once; each stock-in pass reaches its list through frmTransaksi's
        ' mnMasuk.
        Halaman("mnBeli")
        For Each tabel In {"tbpembelian", "tbmasuk"}
            Dim faktur = Unik("F"), sn1 = Unik("SN"), id = Masukan(tabel, faktur, sn1)
            ' A plain unit's '-' placeholder goes with its own invoice only.
            Dim f2 = Unik("F"), id2 = Masukan(tabel, f2, "-"), lain = Produk(100, 2, "-", "-")
            ' Both invoices are deleted from the list. Each pass refreshes first so the rows just
            ' inserted are loaded.
            For Each f In {faktur, f2}
                Jalan(Sub()
                          If tabel = "tbpembelian" Then
                              Forms.frmPembelian.bRefresh.PerformClick()
                              Klik(Forms.frmPembelian.tCari, Forms.frmPembelian.dgv, f, "faktur")
                              Forms.frmPembelian.bHapus.PerformClick()
                          Else
                              Forms.frmTransaksi.mnMasuk.PerformClick()
                              Forms.frmMasuk.bRefresh.PerformClick()
                              Klik(Forms.frmMasuk.tCari, Forms.frmMasuk.dgv, f, "faktur")
                              Forms.frmMasuk.bHapus.PerformClick()
                          End If
                      End Sub)
            Next
            ' id2's "-" row goes with f2, while lain keeps both of its "-" rows.
            Assert.Equal({0L, 2L}, {Nilai("select count(*) from tbsnproduk where id_produk='" & id2 & "'"), Nilai("select count(*) from tbsnproduk where id_produk='" & lain & "'")})
            Assert.Equal(0, Nilai("select count(*) from " & tabel & " where faktur='" & faktur & "'"))
            ' Stock 1 minus the deleted qty 1 gives 0, and sn1 leaves tbsnproduk.
            Assert.Equal(0, Stok(id))
            Assert.Equal(0, Nilai("select count(*) from tbsnproduk where sn='" & sn1 & "'"))
            ' The delete is recorded as a stock out whose keterangan starts with "Hapus Transaksi
            ' " and the invoice, with the invoice's supplier as customer. It must carry sn1 and a
            ' keluar of 1 in tbmutasi.
            Dim kl = Baca("select faktur from tbkeluar where keterangan like 'Hapus Transaksi " & faktur & " %' and nama_customer='SUP" & faktur & "'").Rows(0)(0)
            Assert.Equal(1, Nilai("select count(*) from tbsnkeluar where faktur='" & kl & "' and sn='" & sn1 & "'"))
            Assert.Equal(1, Nilai("select keluar from tbmutasi where nomer='" & kl & "'"))
        Next
    End Sub

    ''' <summary>
    ''' A saved stock out as frmTambahKeluar writes it: 2 of a plain product and 1 serial of another,
    ''' listed after another one; returns both ids.
    ''' </summary>
    Private Shared Function Keluaran(ByVal faktur As String, ByVal sn As String) As String()
        ' kabel is made with stock 3, as left after 2 of 5 were sold; hp is made with 0 after its
        ' one serial was sold.
        Dim kabel = Produk(10000, 3), hp = Produk(100000, 0)
        ' The lines are kabel 2 × 15000 = 30000 and hp 1 × 150000, total 180000. tbsnkeluar holds
        ' a "-" row for each of kabel's two units and sn for hp.
        Isi(String.Format("insert into tbkeluar (faktur,tanggal,waktu,total,bayar,pembayaran,nama_customer,alamat_customer,telp,keterangan,operator) values ('{0}',curdate(),'10:00:00',180000,180000,'Tunai','CUS{0}','-','-','-','superadmin'),('A{0}',curdate(),'09:00:00',0,0,'Tunai','UMUM','-','-','-','superadmin');" &
                          "insert into tbdetailkeluar (faktur,id_produk,nama_produk,kategori,kode_produk,harga_pokok,harga_jual,qty,total,laba) values ('{0}','{1}','BRG{1}','UJI','K{1}',10000,15000,2,30000,10000),('{0}','{2}','BRG{2}','UJI','K{2}',100000,150000,1,150000,50000);" &
                          "insert into tbsnkeluar values ('{0}','-','{1}'),('{0}','-','{1}'),('{0}','{3}','{2}')", faktur, kabel, hp, sn))
        Return {kabel, hp}
    End Function

    <Fact>
    Sub StockOutListReturnsAPlainLineAndASerial()
        Dim faktur = Unik("F"), sn1 = Unik("SN"), id = Keluaran(faktur, sn1)
        Halaman("mnKeluar")
        Pesan.Clear()
        Jalan(Sub()
                  With Forms.frmKeluar
                      ' Filter 1 lists lines by product. hp's line can't be returned from there,
                      ' so the first bHapus only shows a message.
                      .cFilter.SelectedIndex = 1
                      Baris(.tCari, .dgv, "BRG" & id(1), "nama_produk")
                      .bHapus.PerformClick()
                      Baris(.tCari, .dgv, "BRG" & id(0), "nama_produk")
                      Assert.True(.bHapus.Enabled)
                      ' 5 is refused, being more than the 2 sold; 1 is then returned, giving 15000
                      ' back.
                      Isian("5", "1")
                      .bHapus.PerformClick()
                      .cFilter.SelectedIndex = 2
                      ' Filter 2 lists by serial; sn1's row is hp's line, worth 150.000.
                      Baris(.tCari, .dgv, sn1, "sn")
                      Assert.Equal("Total Keluar : 150.000", .lTotal.Text)
                      Isian("1")
                      .bHapus.PerformClick()
                      .cFilter.SelectedIndex = 0
                  End With
              End Sub)
        ' The messages come in this order: the refusal for hp, the refusal of 5, then the refunds
        ' of 15000 and 150000.
        Assert.Equal({"Tidak dapat retur barang dengan SN menggunakan metode ini", "Qty tidak boleh lebih dari qty Keluar!", "Kembali Rp 15.000", "Kembali Rp 150.000"}, Pesan.ToArray)
        ' kabel goes to 3 + 1 = 4 and hp to 0 + 1 = 1, and hp's serial is back in tbsnproduk.
        Assert.Equal({4L, 1L}, {Stok(id(0)), Stok(id(1))})
        Assert.Equal(1, Nilai("select count(*) from tbsnproduk where sn='" & sn1 & "' and id_produk='" & id(1) & "'"))
        ' The returned unit shows as a keluar of −1.
        Assert.Equal(-1, Nilai("select keluar from tbmutasi where id_produk='" & id(0) & "'"))
        ' Each return is saved as its own record, so there are two.
        Assert.Equal(2, Nilai("select count(*) from tbkeluar where keterangan like 'Retur Transaksi " & faktur & " %'"))
    End Sub

    <Fact>
    Sub DeletingAStockOutPutsItsStockAndSerialsBack()
        Dim faktur = Unik("F"), sn1 = Unik("SN"), id = Keluaran(faktur, sn1)
        Halaman("mnKeluar")
        Jalan(Sub()
                  Forms.frmKeluar.cFilter.SelectedIndex = 0
                  Klik(Forms.frmKeluar.tCari, Forms.frmKeluar.dgv, faktur, "faktur")
                  Forms.frmKeluar.bHapus.PerformClick()
              End Sub)
        Assert.Equal(0, Nilai("select count(*) from tbkeluar where faktur='" & faktur & "'"))
        ' 3 + 2 = 5 and 0 + 1 = 1, and the serial goes back under hp.
        Assert.Equal({5L, 1L}, {Stok(id(0)), Stok(id(1))})
        Assert.Equal(1, Nilai("select count(*) from tbsnproduk where sn='" & sn1 & "' and id_produk='" & id(1) & "'"))
        ' The delete is recorded in tbmasuk under keterangan "Hapus Transaksi " and the invoice,
        ' with the customer as supplier; two such rows are expected.
        Assert.Equal(2, Nilai("select count(*) from tbmasuk where keterangan like 'Hapus Transaksi " & faktur & " %' and nama_supplier='CUS" & faktur & "'"))
    End Sub
End Class
