Imports System.Text.RegularExpressions
''' <summary>
''' Stock-out entry form. Text in tCari filters the product grid DGV, and Pilih adds or merges the
''' chosen product into dtList, which listDGV shows. Serial-tracked products go through
''' frmPilihSNkeluar instead. hitung keeps row numbers and the total field in step after every
''' change. Proses checks the list and opens frmBayarKeluar, and Simpan writes the header, details,
''' stock deductions and serial records as one batch.
''' </summary>
Public Class frmTambahKeluar
    ''' <summary>
    ''' dtList is the item list bound to listDGV, with columns id_produk, no, nama_produk, modal,
    ''' harga, qty, disc_(rp) and subtotal in that order. dtSN holds every tbsnproduk row as
    ''' reloaded by tampil. dtSNList holds the serials for this sale as (sn, id_produk); Simpan pads
    ''' it with "-" rows for items without serials.
    ''' </summary>
    Public dtList, dtSN, dtSNList As New DataTable
    ''' <summary>
    ''' Separator between a quantity and the search term, so "3*abc" means three of the product
    ''' matching abc. FilterData, Pilih and the Enter handler all split on it the same way.
    ''' </summary>
    Private Pengali As String = "*"
    ''' <summary>
    ''' Grand total as last set by hitung; Proses passes it to the payment form and Simpan stores it
    ''' in tbKeluar.
    ''' </summary>
    Private total As Integer
    Private Sub listDGV_SizeChanged(sender As Object, e As EventArgs)
        Try
            listDGV.Columns("nama_produk").Width = Me.Width

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the serial table and the active product list, then clears the search so the product
    ''' grid starts hidden. It runs on show, on refresh and after each save, so stock figures
    ''' reflect the last deduction.
    ''' </summary>
    Sub tampil()
        With DGV
            ' Loaded before the product grid is used, because the Enter handler and PilihSN look
            ' serials up in dtSN.
            dtSN = db.GetDatatable("select * from tbsnproduk ")
            .DataSource = db.GetDatatable("select id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,stok ,csn from tbproduk  where  status='aktif'")
            .ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray
            .BackgroundColor = Color.Beige
            .DefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 12)
            ' csn is still read by Pilih to branch to serial selection, so the column is hidden
            ' rather than left out of the query.
            .Columns("csn").Visible = False
            .Columns("harga_pokok").Visible = False
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = 500
            .Columns("id_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' Zero width hides id_produk from view while keeping it as Cells(0), which Pilih reads
            ' as the product id.
            ' .NET raises a width of 0 to MinimumWidth; Mono throws on it, so MinimumWidth is given.
            .Columns("id_produk").Width = .Columns("id_produk").MinimumWidth
            ' Clearing the text raises TextChanged, which already runs FilterData. The explicit
            ' call below covers the case where the text was already empty and no event fires.
            tCari.Text = ""
            FilterData()
        End With
    End Sub


    ''' <summary>
    ''' Turns the search box into a row filter for DGV and shows the grid only while it has matching
    ''' rows, so the product list acts like a drop-down over the item list. A leading numeric
    ''' quantity followed by Pengali is stripped before matching.
    ''' </summary>
    Sub FilterData()
        Try
            Dim FilterNama As String
            If tCari.Text = "" Then
                ' With an empty search, an exact-name filter replaces the LIKE filter; when no
                ' product carries that name, the count check below hides the grid.
                FilterNama = "nama_produk ='" & Chr(160) & "'"
            Else
                'pencarian jika terdapat pengali string*
                Dim data() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                ' Split with a limit of 2 keeps any later separators inside the term. Example:
                ' "3*abc" gives {"3","ABC"}, so only ABC is matched. "abc" gives one part and
                ' "x*abc" has a non-numeric head, so both match on the whole text.
                If data.Count = 1 Or Not IsNumeric(data(0)) Then
                    FilterNama = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
                Else
                    If data(1) = "" Then
                        'jika setelah pengali adalah null, maka tutup filter
                        FilterNama = "nama_produk ='" & Chr(160) & "'"
                    Else
                        ' Matches the uppercased part after the separator against either the name
                        ' or the code.
                        FilterNama = "nama_produk like '%" & Replace(data(1), "'", "''") & "%' or kode_produk like '%" & Replace(data(1), "'", "''") & "%'"
                    End If
                End If

            End If
            DGV.Filter(FilterNama)
            ' Hiding the grid also flips bHapus and bEdit through DGV_VisibleChanged. It also
            ' tells the key handlers that arrows and F-keys act on the item list instead.
            If DGV.Rows.Count = 0 Then
                DGV.Visible = False
            Else
                DGV.Visible = True
                DGV.BringToFront()
            End If
        Catch ex As Exception

        End Try
        ' Sits outside the Try so the help line is refreshed even when the filter expression
        ' fails.
        Bantuan()
    End Sub

    Private Sub frmTambahKeluar_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        Bantuan()
    End Sub

    ''' <summary>
    ''' Runs every time the form becomes visible, so reopening it reloads products, serials and
    ''' customers.
    ''' </summary>
    Private Sub frmTambahKeluar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tampil()
            refreshcustomer()
        End If
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    ''' <summary>
    ''' Right-clicking a product row selects it first, so the "Pilih" menu item acts on the clicked
    ''' row through DGV.CurrentRow.
    ''' </summary>
    Private Sub DGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DGV.CellContextMenuStripNeeded
        If e.RowIndex < 0 Then Exit Sub
        Try
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menustrip
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sums every subtotal in listDGV, renumbers the "no" column by grid position, and updates the
    ''' total label and field. Example: subtotals 47500 and 10000 put 57500, with group separators,
    ''' on the label. It relies on grid row i matching dtList row i, which holds because sorting is
    ''' turned off in listDGV_ColumnAdded.
    ''' </summary>
    Sub hitung()
        Bantuan()
        Try
            With listDGV
                Dim total As Long = 0
                For i = 0 To .Rows.Count - 1
                    ' Each value is turned into text and stripped of dots and commas before
                    ' adding, so a value shown as "47.500" still sums as 47500.
                    total += Regex.Replace(.Item("subtotal", i).Value, "[.,]", "")
                    dtList.Rows(i)("no") = i + 1
                Next
                ltotal.Text = "Total Rp " & FormatNumber(total, 0)
                Me.total = FormatNumber(total, 0)
            End With
            ' Refreshes the serial grid for the current item, since rows or quantities may have
            ' changed.
            FILTERSN()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Prepares frmPilihSNkeluar for a serial-tracked product: its grid is bound to dtSN with a
    ''' fresh "cek" checkbox column, filtered to this product, and then shown. If the search text
    ''' equals one of the serials, that serial is pre-ticked and the form is told to close straight
    ''' away.
    ''' </summary>
    Sub PilihSN(ByVal idProduk As String)
        listDGV.Focus()
        frmPilihSNkeluar.Tag = idProduk
        With frmPilihSNkeluar.dgvSN
            .VirtualMode = False
            'reset dt-sn

            Try
                ' Removing and re-adding the column resets every tick from the previous call to
                ' False. On the first call there is no column to remove, and the exception is
                ' ignored.
                dtSN.Columns.Remove("cek")
            Catch ex As Exception

            End Try

            Dim dc As New DataColumn
            With dc
                .DataType = GetType(Boolean)
                .ColumnName = "cek"
                .DefaultValue = False
                .Unique = False
            End With

            dtSN.Columns.Add(dc)
            ' Moving the checkbox to ordinal 0 shows it first and lets the (0)(0) index below
            ' address it.
            dtSN.Columns("cek").SetOrdinal(0)


            .DataSource = dtSN
            .Columns("id_produk").Visible = False
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns(0).Width = 30
            .Columns(0).HeaderText = ""

            ' The filter goes on the table's DefaultView, which is what the grid bound to dtSN
            ' displays.
            dtSN.DefaultView.RowFilter = "id_produk='" & idProduk & "'"
            frmPilihSNkeluar.lKet.Text = "Terpilih : 0 Filter : " & .Rows.Count & "/" & .Rows.Count
            'buat dgv sn dengan kolom cek dan filter berdasarkan produk
            'jika produk yg dipilih sudah ada di det_kel tandai checkbox dgvnya
            Try
                ' Select searches the whole table, not the filtered view. When no serial equals
                ' the search text, indexing (0) throws, the Catch skips the next two lines, and
                ' nothing is pre-ticked.
                dtSN.Select("sn='" & tCari.Text & "'")(0)(0) = True
                frmPilihSNkeluar.hitung()
                frmPilihSNkeluar.LangsungTutup = True
            Catch ex As Exception
            End Try
        End With
        ShowForm(frmPilihSNkeluar, Me, True)
    End Sub

    ''' <summary>
    ''' Adds the product in dr to dtList, or raises the quantity of the existing line for that
    ''' product, applying any leading quantity in the search text. Serial-tracked products go to
    ''' PilihSN instead, and the search text is cleared after a normal add.
    ''' </summary>
    Sub Pilih(ByVal dr As DataGridViewRow)
        ' Only stock below 1 triggers the warning. Example: stok 0 shows "Kurang : 1" and stok -2
        ' shows "Kurang : 3"; answering No adds nothing.
        If dr.Cells("stok").Value < 1 Then
            If MsgBox("Sisa stok tinggal : " & dr.Cells("stok").Value & _
                      vbCr & _
                      "Kurang : " & 1 - dr.Cells("stok").Value _
                      & vbCr & _
                      "Apakah anda akan melanjutkan?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Stok Tidak Cukup") = vbNo Then
                Exit Sub
            End If
        End If

        ' csn is compared as the text "True"; such products return here and never reach the merge
        ' below.
        If dr.Cells("csn").Value = "True" Then
            PilihSN(dr.Cells("id_produk").Value)
            Exit Sub
        End If


        Dim idProduk As String
        Dim namaProduk As String
        Dim hargapokok As Long
        Dim hargaJual As Long
        Dim disc As Long
        With dr
            idProduk = .Cells(0).Value
            namaProduk = .Cells("nama_produk").Value
            hargapokok = .Cells("harga_pokok").Value
            hargaJual = .Cells("harga_jual").Value
            disc = 0

        End With

        With listDGV
            Dim data() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
            Dim qty, harga As Long
            ' Example: hargaJual 10000 and search "3*abc" give qty 3 and harga 30000, which
            ' becomes a new line's subtotal. Plain "abc" gives qty 1 and harga 10000.
            If data.Count = 1 Or Not IsNumeric(data(0)) Then
                qty = 1
                harga = hargaJual
            Else
                qty = data(0)
                harga = hargaJual * qty
            End If
            With dtList
                For i = 0 To .Rows.Count - 1
                    ' Keeps one line per product: a repeat pick merges into the existing row
                    ' instead of adding a second one.
                    If idProduk = .Rows(i)("id_produk") Then

                        .Rows(i)("qty") = Nomer(qty) + Nomer(.Rows(i)("qty"))
                        ' Subtotal is the unit price minus the per-unit discount, times the new
                        ' quantity. Example: existing qty 2, harga 10000, disc 500, plus 3 gives
                        ' qty 5 and subtotal 9500 * 5 = 47500.
                        .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))
                        listDGV.setBaris(i)
                        GoTo selesai
                    End If
                Next
                ' Values follow dtList's column order from the Load handler: id, number, name,
                ' cost, price, qty, discount 0, subtotal.
                dtList.Rows.Add(idProduk, dtList.Rows.Count + 1, namaProduk, hargapokok, hargaJual, qty, 0, harga)
                listDGV.setBaris(dtList.Rows.Count - 1)
            End With
selesai:
            ' Both the merge and the add pass through hitung, so the total and numbering stay
            ' current.
            hitung()
            ' Clearing the search hides the product grid through FilterData and starts a fresh
            ' search.
            tCari.Text = ""

        End With
    End Sub

    Private Sub CmPilih_Click(sender As Object, e As EventArgs) Handles cmPilih.Click
        Try
            Pilih(DGV.CurrentRow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmTambahKeluar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' control. The shortcut keys and type-anywhere search rely on it.
        Me.KeyPreview = True
        With dtList
            With .Columns
                ' id_produk must stay the first column, because FILTERSN reads Cells(0) and Pilih
                ' adds rows by position.
                .Add("id_produk")
                .Add("no")
                .Add("nama_produk")
                .Add("modal", GetType(Integer))
                .Add("harga", GetType(Integer))
                .Add("qty", GetType(Integer))
                .Add("disc_(rp)", GetType(Integer))
                .Add("subtotal", GetType(Integer))
            End With
        End With
        With listDGV
            .DataSource = dtList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = Me.Width / 2

            .Columns("no").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("no").Width = 50
            ' modal (cost) is hidden from staff but carried into Simpan for harga_pokok and the
            ' laba calculation.
            .Columns("id_produk").Visible = False
            .Columns("modal").Visible = False
        End With

        With dtSNList
            With .Columns
                .Add("sn")
                .Add("id_produk")
            End With
        End With
        With dgvSN
            .DataSource = dtSNList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            ' Column 1 is id_produk; it stays in the table because FILTERSN filters on it.
            .Columns(1).Visible = False
        End With
        Bantuan()
    End Sub
    ''' <summary>
    ''' Resets the screen for a new sale: first customer entry, empty item and serial lists, total
    ''' back to zero through hitung, and focus in the search box.
    ''' </summary>
    Sub KOSONGKAN()
        cCustomer.SelectedIndex = 0


        dtList.Rows.Clear()
        dtSNList.Rows.Clear()
        hitung()
        tCari.Focus()
        tCari.Text = ""

    End Sub

    ''' <summary>
    ''' Builds the help line in lInfo from the current state. While the form is enabled, the hints
    ''' depend on whether search results and/or items are showing. While it is disabled, they depend
    ''' on which of the edit, payment or other-item forms is visible; EnabledChanged calls this so
    ''' the hint switches.
    ''' </summary>
    Sub Bantuan()

        Dim info() As String = {"Ketikan nama produk atau kode produk ataupun Scan barcode produk! ", _
                                "Tekan [ENTER] untuk memilih! ", _
                                "Tekan [F2] untuk edit,", _
                                "[F10]/[F9]/[ENTER] untuk simpan,", _
                                "[DEL] untuk hapus,", _
                                "[F1] untuk reset! ", _
                                "Masukkkan qty/jumlah kemudian tekan [ENTER] atau tekan [ESC] untuk batal!", _
                                "Masukkan jumlah bayar kemudian tekan [ENTER] untuk melanjutkan!", _
                                "Masukkan secara manual keterangan dan lainnya kemudian [ENTER] untuk menyimpannya"}
        lInfo.Text = ""

        If Enabled Then
            If DGV.RowCount = 0 And listDGV.RowCount = 0 Then
                lInfo.Text &= info(0)
            End If
            If DGV.RowCount > 0 Then
                lInfo.Text &= info(1)
            End If
            If listDGV.RowCount > 0 Then
                lInfo.Text &= info(2)
                lInfo.Text &= info(3)
                lInfo.Text &= info(4)
                lInfo.Text &= info(5)
            End If
        Else
            If frmEditPilihKeluar.Visible Then
                lInfo.Text &= info(6)
            End If
            If frmBayarKeluar.Visible Then
                lInfo.Text &= info(7)
            End If
            If frmLain.Visible Then
                lInfo.Text &= info(8)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads customers with a literal first row for the general customer. MySQL names UNION columns
    ''' after the first SELECT, so the columns are UMUM, alamat and telp. That is why DisplayMember
    ''' is "UMUM" and Simpan reads "alamat" and "telp".
    ''' </summary>
    Sub refreshcustomer()

        cCustomer.DataSource = db.GetDatatable("select 'UMUM','alamat','telp' union " & _
                                              "SELECT nama_customer,alamat_customer,telp from tbcustomer")
        cCustomer.DisplayMember = "UMUM"
        cCustomer.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Lets staff type or scan while either grid has focus: printable characters go into tCari,
    ''' Backspace trims its last character, and Esc, Enter and Tab are not appended. When tCari or
    ''' the customer box has focus, keys are left alone.
    ''' </summary>
    Private Sub frmTambahKeluar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Me.Enabled Then

                If tCari.Focused = False And cCustomer.Focused = False Then
                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = Chr(8) Then
                        tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    ElseIf e.KeyChar <> Chr(13) And e.KeyChar <> Chr(9) Then
                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            tCari.SelectedText = e.KeyChar
                        End If

                    End If

                End If
            End If
            ' Char 1 is Ctrl+A. When neither tCari nor the customer box was focused, the block above
            ' has already appended that control character, so it is trimmed before the whole search
            ' text is selected.
            If Asc(e.KeyChar) = 1 Then
                If Not tCari.Focused And Not cCustomer.Focused Then
                    tCari.Focus()
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Central shortcut handler. Enter either saves (items listed, empty search) or resolves the
    ''' search to one product and adds it, and the arrows move through the active grid. F-keys,
    ''' Delete and Apps go to matching buttons and menus, mostly only while the product grid is
    ''' hidden. All errors are swallowed.
    ''' </summary>
    Private Sub frmTambahKeluar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not Me.Enabled Then
            Exit Sub
        End If

        Try
            Select Case e.KeyCode
                Case Keys.Enter

                    ' Enter on an empty search with items listed acts like F10, save and print.
                    If listDGV.RowCount > 0 And tCari.Text = "" Then
                        bCetak.PerformClick()
                        e.Handled = True
                        Exit Sub
                    End If
                    'bedakan mana yang kode barang dan mana yang jumlahnya
                    Dim pembeda() As String = Split(UCase(tCari.Text), UCase(Pengali), 2)
                    Dim kodebarang As String
                    If pembeda.Count = 1 Or Not IsNumeric(pembeda(0)) Then
                        kodebarang = tCari.Text
                    Else
                        kodebarang = pembeda(1)
                    End If

                    'pencarian nomer seri
                    Dim drsn() As DataRow = dtSN.Select("sn='" & tCari.Text & "'")

                    ' The serial is matched against the whole search text, so "2*SN" is not found
                    ' as a serial. A hit narrows DGV to that serial's product and falls through to
                    ' Pilih, which for a serial-tracked product opens PilihSN with the serial
                    ' pre-ticked.
                    If drsn.Length > 0 Then
                        DGV.Filter("id_produk='" & drsn(0)("id_produk") & "'")
                        GoTo selesai
                    End If
                    'bedakan mana kode barang yang ada di list atau barang lain yang kodenya hampir sama atau sama seperti kode pembeda
                    If DGV.Rows.Count > 1 Then
                        ' The exact-code lookup runs on the grid's whole source table, not just
                        ' the filtered rows, so products outside the LIKE match still count.
                        Dim dt As DataTable = DGV.DataSource

                        Dim dr() As DataRow = dt.Select("kode_produk='" & Replace(kodebarang, "'", "''") & "'")
                        ' No exact code match means the highlighted row is added.
                        If dr.Length = 0 Then GoTo selesai

                        If dr.Length > 0 Then
                            'Kondisi 1 jika mencari kode barang yang sama,, misal kodebarang=321 ketemu 1 kode barang yg sama
                            If DGV.CurrentRow.Cells("kode_produk").Value = dr(0)("kode_produk") And DGV.RowCount = 1 Then
                                'lanjut krn kode brg itu ada di dgv
                                GoTo selesai
                            End If
                            'kondisi 2 jika mencari kode barang yg hampir sama, misal kodebarang=3 ketemu 3 kode barang,
                            'dg kode 3,34 dan 35 serta
                            If DGV.CurrentRow.Cells("kode_produk").Value = dr(0)("kode_produk") And dr.Length > 1 Then
                                'maka apabila terdapat lebih dari satu kode yang sama maka 'konfirmasi.
                                MsgBox("Terdapat " & dr.Length & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", MsgBoxStyle.Exclamation, "Duplikasi Kode Barang")
                                'filter kodebarang =buat agar user input yang akan memilih sendiri barang mana
                                kodebarang = DGV.CurrentRow.Cells("kode_produk").Value
                                ' Appending a character changes tCari and runs FilterData through
                                ' TextChanged, which blanks the grid. The exact-code filter and
                                ' Visible = True below then replace that result, so the user picks
                                ' among the duplicates.
                                tCari.Text &= Chr(160)
                                DGV.Filter("kode_produk='" & Replace(kodebarang, "'", "''") & "'")
                                DGV.Visible = True
                                GoTo finkode
                            End If
                            'kondisi 3 jika mencari kode barang yang hampir sama dan ada lebih dari satu
                            'maka senaktiknya tampilkan pilihan. Misal kode barangnya='3' maka akan ditampilkan 3,30,31,32,33
                            'seandainya barang dengan kode 3 tidak ada dalam list
                            '
                            If DGV.CurrentRow.Cells("kode_produk").Value <> dr(0)("kode_produk") And dr.Length > 0 Then
                                'Maka pertanyaannya
                                Dim tb = MsgBox("Terdapat kode barang " & kodebarang & vbCr & "Tekan Yes untuk menggunakan kode produk ini" & vbCr & "Tekan No untuk melanjutkan", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Duplikasi Produk")
                                ' Yes moves the highlight to the exact-code product without adding
                                ' it, so another Enter is needed. No adds the highlighted row;
                                ' Cancel adds nothing.
                                If tb = MsgBoxResult.Yes Then
                                    'maka konfirmasi yg akan dipilih adalah item ke 0 krn barang yg seharusnya itu
                                    DGV.SetBarisX(dr(0)("id_produk"))
                                    GoTo finkode

                                ElseIf tb = MsgBoxResult.No Then
                                    GoTo selesai
                                Else
                                    GoTo finkode

                                End If
                            End If
                        End If
                    End If
selesai:
                    ' With no visible product, CurrentRow is Nothing, Pilih throws, and the outer
                    ' Catch makes Enter do nothing.
                    Pilih(DGV.CurrentRow)
finkode:

                    e.Handled = True
                Case Keys.Down
                    ' Arrows move the product grid while it is showing. Otherwise they move the
                    ' item list, but only when the search box has focus.
                    If DGV.Visible Then
                        With DGV
                            .Focus()
                            .setBaris(.CurrentRow.Index + 1)
                            e.Handled = True
                        End With
                    ElseIf tCari.Focused Then
                        With listDGV
                            .Focus()
                            .setBaris(.CurrentRow.Index + 1)
                            e.Handled = True

                        End With


                    End If
                Case Keys.Up

                    If DGV.Visible Then
                        With DGV
                            .Focus()
                            .setBaris(.CurrentRow.Index - 1)
                            e.Handled = True
                        End With
                    ElseIf tCari.Focused Then
                        With listDGV
                            .Focus()
                            .setBaris(.CurrentRow.Index - 1)
                            e.Handled = True
                        End With


                    End If
                Case Keys.F1
                    bBaru.PerformClick()
                Case Keys.F2

                    ' F2, F9, F10 and Delete are ignored while search results are showing, so they
                    ' cannot act on the item list behind them.
                    If Not DGV.Visible Then
                        cmEdit.PerformClick()
                        e.Handled = True

                    End If

                Case Keys.F4
                    ' Alt+F4 is left out so that it does not open the customer form.
                    If Not e.Alt Then bCustomer.PerformClick()
                Case Keys.F5
                    bRefresh.PerformClick()
                Case Keys.F8
                    bCetakUlang.PerformClick()
                Case Keys.F9
                    If Not DGV.Visible Then
                        bSimpan.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.F10
                    If Not DGV.Visible Then
                        bCetak.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.Delete
                    If Not DGV.Visible Then
                        cmHapus.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.Apps

                    If DGV.Visible Then

                        ' Places the menu a quarter of the form's width from its left edge, just
                        ' under cell 2 of the current row.
                        Dim rect = DGV.GetCellDisplayRectangle(2, DGV.CurrentRow.Index, True)
                        Dim x As Integer = Me.Left + Me.Width / 4
                        Dim y As Integer = Me.Top + DGV.Top + rect.Location.Y + rect.Height
                        menustrip.Show(x, y)
                        menustrip.Items(0).Select()
                    Else
                        Dim rect = listDGV.GetCellDisplayRectangle(2, listDGV.CurrentRow.Index, True)
                        Dim x As Integer = Me.Left + Me.Width / 4
                        ' listDGV sits inside Panel1, so its parent's Top is added to reach form
                        ' coordinates.
                        Dim y As Integer = Me.Top + listDGV.Parent.Top + rect.Location.Y + rect.Height
                        menudaftar.Show(x, y)
                        menudaftar.Items(0).Select()
                    End If


            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListDGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles listDGV.CellContentClick

    End Sub

    ''' <summary>
    ''' Removes either one serial or a whole item. With the serial grid focused and holding more
    ''' than one serial, only that serial is dropped and the item's qty falls by one. Otherwise the
    ''' item and all its serials go after confirmation; a lone serial therefore takes the whole-item
    ''' path.
    ''' </summary>
    Private Sub CmHapus_Click(sender As Object, e As EventArgs) Handles cmHapus.Click
        Try
            If listDGV.CurrentRow.Index < 0 Then Exit Sub
            If dgvSN.Focused And dgvSN.RowCount > 1 Then
                If dgvSN.CurrentRow.Index < 0 Then Exit Sub
                If MsgBox("Hapus SN : " & dgvSN.CurrentRow.Cells("sn").Value & _
                          " dari daftar " & listDGV.CurrentRow.Cells("nama_produk").Value, _
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Hapus SN") = vbNo Then Exit Sub
                'menghapus sn dari sn terjual dgv
                dtSNList.Select("sn='" & dgvSN.CurrentRow.Cells("sn").Value & "'")(0).Delete()
                'kurangi qty trjual
                Dim i = listDGV.CurrentRow.Index
                If i < 0 Then Exit Sub
                With dtList
                    ' Example: qty 3, harga 10000, disc 0 becomes qty 2 and subtotal 20000.
                    .Rows(i)("qty") = Nomer(.Rows(i)("qty")) - 1
                    .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))
                End With
                dgvSN.setBaris(0)


            Else


                If MsgBox("Hapus " & listDGV.CurrentRow.Cells("nama_produk").Value & " dari ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Hapus Daftar") = vbNo Then Exit Sub

                Dim dr As DataRow
                Dim idProduk As String = listDGV.CurrentRow.Cells("id_produk").Value
                ' Serials are found by product id before the item row goes, since dtSNList has no
                ' link to dtList positions.
                Dim drc() As DataRow = dtSNList.Select("id_produk='" & idProduk & "'")
                For Each dr In drc
                    dr.Delete()
                Next
                ' Removing by grid index relies on listDGV rows staying in dtList order.
                dtList.Rows.Remove(dtList.Rows(listDGV.CurrentRow.Index))
                If listDGV.CurrentRow IsNot Nothing Then listDGV.setBaris(listDGV.CurrentRow.Index)

            End If
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Items whose id contains "#" are manual entries edited in frmLain, and Simpan treats the same
    ''' marker as category "Lain-Lain". All other items go to frmEditPilihKeluar.
    ''' </summary>
    Private Sub CmEdit_Click(sender As Object, e As EventArgs) Handles cmEdit.Click
        If listDGV.RowCount = 0 Then Exit Sub
        Try
            If listDGV.CurrentRow.Cells("id_produk").Value.ToString.Contains("#") = True Then
                frmLain.edit(listDGV.CurrentRow)
                ShowForm(frmLain, Me, True)
            Else
                With frmEditPilihKeluar

                    ' A visible serial grid means the item has serials, so its quantity is locked
                    ' and the tab order starts at the discount.
                    If dgvSN.Visible = True Then
                        .tQty.Enabled = False
                        .tDiskon.TabIndex = 0
                        .tQty.TabIndex = 1
                        .bSimpan.TabIndex = 2
                    Else
                        .tDiskon.TabIndex = 2
                        .tQty.TabIndex = 0
                        .bSimpan.TabIndex = 1
                    End If
                    .edit(listDGV.CurrentRow)

                End With
                ShowForm(frmEditPilihKeluar, Me, True)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Right-clicking selects the row first, so the item menu acts on the clicked line.
    ''' </summary>
    Private Sub listDGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles listDGV.CellContextMenuStripNeeded
        Try
            If e.RowIndex < 0 Then Exit Sub
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menudaftar
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub Menudaftar_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles menudaftar.Opening

    End Sub

    ''' <summary>
    ''' Pressing Apps while the menu is open closes it, so the key toggles the menu.
    ''' </summary>
    Private Sub menudaftar_KeyDown(sender As Object, e As KeyEventArgs) Handles menudaftar.KeyDown
        If e.KeyData = Keys.Apps Then
            menudaftar.Close()
        End If
    End Sub

    ''' <summary>
    ''' While search results are showing, closing only clears the search, which hides them.
    ''' Otherwise the user must confirm.
    ''' </summary>
    Private Sub frmTambahKeluar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DGV.Visible Then
            e.Cancel = True
            tCari.Text = ""
        ElseIf MsgBox("Keluar dari form ini?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Tutup Form") = vbNo Then
            e.Cancel = True
        End If

    End Sub

    Private Sub menu_KeyDown(sender As Object, e As KeyEventArgs) Handles menustrip.KeyDown
        If e.KeyData = Keys.Apps Then menustrip.Close()

    End Sub


    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Try
            Pilih(DGV.CurrentRow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listDGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles listDGV.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        cmEdit.PerformClick()


    End Sub

    ''' <summary>
    ''' PageUp and PageDown are shortcuts for +1 and -1 on the current item. Right moves into the
    ''' serial grid when it is showing.
    ''' </summary>
    Private Sub listDGV_KeyDown(sender As Object, e As KeyEventArgs) Handles listDGV.KeyDown

        Select Case e.KeyCode


            Case Keys.PageDown
                cmKurang.PerformClick()
                e.Handled = True
            Case Keys.PageUp

                cmTambah.PerformClick()
                e.Handled = True
            Case Keys.Right
                If dgvSN.Visible Then dgvSN.Focus()


        End Select
    End Sub

    ''' <summary>
    ''' Each extra unit of a serial item needs its own serial, so the product grid is narrowed to
    ''' that product and Pilih opens the serial picker instead of raising qty directly.
    ''' </summary>
    Private Sub CmTambah_Click(sender As Object, e As EventArgs) Handles cmTambah.Click
        Try
            If dgvSN.Visible Then
                DGV.Filter("id_produk='" & listDGV.CurrentRow.Cells("id_produk").Value & "'")
                Pilih(DGV.CurrentRow)
                Exit Sub
            End If
            Dim i = listDGV.CurrentRow.Index
            If i < 0 Then Exit Sub
            With dtList
                .Rows(i)("qty") = Nomer(.Rows(i)("qty")) + 1
                .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))
            End With
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sorting is disabled because hitung and the edit and delete handlers address dtList rows by
    ''' grid row index; a sorted view would point them at the wrong rows.
    ''' </summary>
    Private Sub listDGV_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles listDGV.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Serial items cannot be reduced here; their units are removed through the serial grid and
    ''' cmHapus. Reaching zero (qty 1 minus 1) hands over to cmHapus, which asks before removing the
    ''' line.
    ''' </summary>
    Private Sub CmKurang_Click(sender As Object, e As EventArgs) Handles cmKurang.Click
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", MsgBoxStyle.Exclamation, "Kesalahan")
                Exit Sub
            End If
            Dim i = listDGV.CurrentRow.Index
            If i < 0 Then Exit Sub
            With dtList
                If Nomer(.Rows(i)("qty")) - 1 = 0 Then
                    cmHapus.PerformClick()
                    Exit Sub
                End If
                .Rows(i)("qty") = Nomer(.Rows(i)("qty")) - 1
                .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))

            End With
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Save without printing: clears cCetak, which Simpan checks after writing.
    ''' </summary>
    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        cCetak.Checked = False
        Proses()
    End Sub
    ''' <summary>
    ''' Checks the list and customer, then opens the payment form with the total and a starting
    ''' change of minus the total, e.g. 57500 gives -57500. A typed name not picked from the list
    ''' leaves SelectedIndex at -1 and is refused.
    ''' </summary>
    Sub Proses()
        If listDGV.RowCount = 0 Then
            MsgBox("Tidak ada transaksi. Silahkan input data Keluar terlebih dahulu!", MsgBoxStyle.Exclamation, "Simpan Keluar")
            tCari.Focus()
        ElseIf cCustomer.SelectedIndex < 0 Then
            MsgBox("Harap pilih customer dengan benar", MsgBoxStyle.Exclamation, "Simpan Keluar")
            cCustomer.Focus()
        Else
            With frmBayarKeluar
                .tTotal.Text = total

                .tKembali.Text = 0 - total
                ShowForm(frmBayarKeluar, Me, True)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole sale as one query string, run once at the end: a tbKeluar header, one
    ''' tbdetailKeluar row per item, and stock and mutation updates for stocked items. Then comes
    ''' one tbsnKeluar row per serial with a matching tbsnproduk delete. Afterwards it optionally
    ''' prints, resets the form and reloads products.
    ''' </summary>
    Sub Simpan(ByVal bayar As Integer)
        With db
            ' The invoice number returned by db.Notis ties every row of this sale together.
            Dim fj As String = .Notis("tbKeluar", "faktur", "KL", 10)
            Dim q As String = ""
            .Add()
            .Items("faktur", fj, False)
            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
            .Items("total", total, False)
            .Items("bayar", bayar, False)
            .Items("pembayaran", "Tunai", False)
            .Items("nama_customer", cCustomer.Text, False)
            ' Index 0 is the literal general-customer row, so placeholder address and phone are
            ' stored.
            If cCustomer.SelectedIndex = 0 Then
                .Items("alamat_customer", "-", False)
                .Items("telp", "-", False)
                .Items("keterangan", "-", False)

            Else
                ' Other customers take address and phone from the bound table row at the same
                ' index as the selection.
                .Items("alamat_customer", cCustomer.DataSource.rows(cCustomer.SelectedIndex).item("alamat"), False)
                .Items("telp", cCustomer.DataSource.rows(cCustomer.SelectedIndex).item("telp"), False)


                .Items("keterangan", "-", False)

            End If


            .Items("operator", Log.Username, False)
            q &= .Update("tbKeluar")

            'membuat deatail keluar dan rekap sn pinjaman (begitu terjual dari det_keluar dan
            'dihapus dari sn.pro)lihat pernyataan delete dari sn di bawah ini:
            Dim dr, drSn As DataRow
            For Each dr In dtList.Rows
                .Add()
                .Items("faktur", fj, False)
                .Items("id_produk", dr("id_produk"), False)
                .Items("nama_produk", dr("nama_produk").ToString, False)
                .Items("harga_pokok", dr("modal"), False)
                .Items("harga_jual", dr("harga"), False)
                .Items("qty", dr("qty"), False)
                .Items("potongan", dr("disc_(rp)"), False)
                .Items("total", dr("subtotal"), False)
                ' Profit per line is subtotal minus qty times cost. Example: subtotal 47500, qty
                ' 5, modal 8000 gives 7500.
                .Items("laba", CDbl(dr("subtotal")) - CDbl(dr("qty")) * CDbl(dr("modal")), False)
                ' Manual "#" items have no product row, so they get a fixed category and code and
                ' skip the stock and mutation updates.
                If dr("id_produk").ToString.Contains("#") Then
                    .Items("kategori", "Lain-Lain", False)
                    .Items("kode_produk", "#Lain", False)

                    q &= .Update("tbdetailKeluar")


                Else
                    ' Category and code come from the full product table behind DGV, not the
                    ' filtered view.
                    Dim drProduk As DataRow = DGV.DataSource.Select("id_produk='" & dr("id_produk") & "'")(0)
                    .Items("kategori", drProduk("kategori"), False)
                    .Items("kode_produk", drProduk("kode_produk"), False)
                    q &= .Update("tbdetailKeluar")
                    'update stok barang keluar - stok
                    .Edit("id_produk='" & dr("id_produk") & "'")
                    ' The value is built as text, e.g. "stok-5" for qty 5, and this is the only
                    ' Items call here passed True.
                    .Items("stok", "stok-" & dr("qty"), True)
                    q &= db.Update("tbproduk")
                    q &= SetMutasi(fj, dr("id_produk"), "Keluar", dr("qty"))

                End If
                ' Items with no picked serials get one "-" row per unit, so tbsnKeluar receives a
                ' row for every unit sold; qty 3 adds three rows. FILTERSN keeps these "-" rows
                ' out of the serial grid.
                If dtSNList.Select("id_produk='" & dr("id_produk") & "'").Length = 0 Then
                    For i = 1 To dr("qty")
                        dtSNList.Rows.Add("-", dr("id_produk"))
                    Next
                End If
            Next

            'ini rekapan riwayat pelacakan sn jalan brg keluar berbasis sn
            For Each drSn In dtSNList.Rows
                .Add()
                .Items("faktur", fj, False)
                .Items("sn", drSn("sn"), False)
                .Items("id_produk", drSn("id_produk"), False)
                q &= .Update("tbsnKeluar")
                ' LIMIT 1 makes each listed serial remove at most one matching tbsnproduk row.
                q &= "delete from tbsnproduk " & _
                                    "where sn='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(drSn("sn").ToString) & _
                                    "' and id_produk='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(drSn("id_produk").ToString) & "' limit 1;"
            Next
            ' Nothing reaches the database before this call; every statement built above is sent
            ' together.
            .Execute(q, True, True, True)

            ' Printing comes after the write, so a printer failure is reported but the sale stays
            ' saved.
            If cCetak.Checked Then
                Try
                    CetakFakturKeluar(fj, False, "", False)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
                End Try
            End If
            ' Clearing and reloading after the write gives fresh stock and serials for the next
            ' sale.
            KOSONGKAN()
            tampil()
            MsgBox("Berhasil disimpan", MsgBoxStyle.Information, "Keluar")
        End With
    End Sub

    Private Sub bEdit_Click(sender As Object, e As EventArgs) Handles bEdit.Click
        cmEdit.PerformClick()
    End Sub

    Private Sub bBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        If MsgBox("Reset daftar Keluar", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Keluar") = vbNo Then Exit Sub
        KOSONGKAN()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles bCustomer.Click
        ShowForm(frmTambahCustomer, Me, True)
    End Sub

    Private Sub bCetak_Click(sender As Object, e As EventArgs) Handles bCetak.Click
        ' Save and print: sets cCetak, which Simpan checks after the write.
        cCetak.Checked = True
        Proses()
    End Sub

    Private Sub listDGV_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles listDGV.CellMouseMove, DGV.CellMouseMove
        If e.ColumnIndex < 0 Then
        Else
            sender.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub listDGV_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles listDGV.CellMouseLeave, DGV.CellMouseLeave
        sender.Cursor = Cursors.Default
    End Sub

    Private Sub DGV_VisibleChanged(sender As Object, e As EventArgs) Handles DGV.VisibleChanged
        ' Delete and Edit act on the item list, so they are disabled while search results cover
        ' it.
        bHapus.Enabled = Not DGV.Visible
        bEdit.Enabled = Not DGV.Visible
        Try
            If DGV.Visible Then DGV.Focus()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

        frmLain.Kosongkan()
        ShowForm(frmLain, Me, True)
    End Sub

    Private Sub listDGV_SelectionChanged(sender As Object, e As EventArgs) Handles listDGV.SelectionChanged
        FILTERSN()
    End Sub
    ''' <summary>
    ''' Shows in dgvSN only the real serials of the current item, filtering by the id in Cells(0)
    ''' and leaving out the "-" rows.
    ''' </summary>
    Sub FILTERSN()
        Try
            If Me.listDGV.CurrentRow.Index < 0 Then
                Exit Sub
            End If
            dgvSN.Filter("id_produk='" & listDGV.CurrentRow.Cells(0).Value & "' and sn<>'-'")
            ' A filter that leaves no rows raises no RowStateChanged, so the visibility follows here.
            dgvSN.Visible = dgvSN.Rows.Count > 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The grid that gets focus is highlighted in OrangeRed and the other falls back to DGV's
    ''' selection colour, so staff can see which grid Delete and the arrows act on.
    ''' </summary>
    Private Sub dgvSN_GotFocus(sender As Object, e As EventArgs) Handles dgvSN.GotFocus, listDGV.GotFocus
        If sender.name = dgvSN.Name Then
            listDGV.DefaultCellStyle.SelectionBackColor = DGV.DefaultCellStyle.SelectionBackColor
            dgvSN.DefaultCellStyle.SelectionBackColor = Color.OrangeRed
        Else
            dgvSN.DefaultCellStyle.SelectionBackColor = DGV.DefaultCellStyle.SelectionBackColor
            listDGV.DefaultCellStyle.SelectionBackColor = Color.OrangeRed
        End If
    End Sub

    Private Sub dgvSN_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSN.KeyDown
        If e.KeyCode = Keys.Left Then
            If DGV.Visible = False Then listDGV.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The serial grid shows only when the current item has real serials; other handlers use
    ''' dgvSN.Visible as the test for a serial item.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        Try
            dgvSN.Visible = (dgvSN.Rows.Count > 0)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty item list also hides the serial grid, since FILTERSN exits early without a current
    ''' row.
    ''' </summary>
    Private Sub listDGV_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles listDGV.RowStateChanged
        If listDGV.Rows.Count = 0 Then dgvSN.Visible = False
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()
    End Sub

    Private Sub bCetakUlang_Click(sender As Object, e As EventArgs) Handles bCetakUlang.Click
        Try

            ' Reprints the invoice with the highest faktur. With no earlier sale, (0)(0) throws
            ' and that case shares the printer message.
            CetakFakturKeluar(db.GetDatatable("select faktur from tbKeluar order by faktur desc limit 1")(0)(0), False, "", False)
        Catch ex As Exception
            MsgBox("Tidak ada transaksi sebelumnya atau printer tidak ditemukan ", MsgBoxStyle.Exclamation, "Gagal Cetak")
        End Try
    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        cmHapus.PerformClick()
    End Sub
End Class
