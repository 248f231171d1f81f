Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
''' <summary>
''' Cashier form for one sale. dtList is the cart bound to listDGV, dtSN holds every in-stock serial
''' loaded by tampil, and dtSNList holds the serials chosen for cart lines, shown in dgvSN. Products
''' are picked from DGV through Pilih, and hitung totals the cart into total. Proses hands total to
''' frmBayarJual, and Simpan writes header, details, stock, serial and airtime updates in one batch.
''' </summary>
Public Class frmTambahJual
    ''' <summary>
    ''' The dtList column order is fixed by LoadData, and every positional Rows.Add in edit and
    ''' Pilih must follow it: id_produk, no, nama_produk, modal, harga, qty, disc_(rp), subtotal,
    ''' level.
    ''' </summary>
    Public dtList, dtSN, dtSNList As New DataTable
    ''' <summary>
    ''' True in wholesale mode. It is reset from Konfig.DefaultModeJual whenever the form becomes
    ''' visible and flipped by bGrosir. It enables cLevel and lets tier prices replace harga_jual.
    ''' </summary>
    Public grosir As Boolean
    ''' <summary>
    ''' Separator between a leading quantity and the search term, so '3*AB12' means three of AB12.
    ''' FilterData, Pilih and the Enter handler each split on it with a limit of two parts.
    ''' </summary>
    Dim Pengali As String = "*"
    ''' <summary>
    ''' Cart total, written only by hitung. Proses passes it to frmBayarJual, and Simpan stores it
    ''' and compares the payment against it.
    ''' </summary>
    Dim total As Integer

    Private Sub listDGV_SizeChanged(sender As Object, e As EventArgs)
        Try
            listDGV.Columns("nama_produk").Width = Me.Width
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the serial table and the active product list on every call, so stock shown after a
    ''' save or refresh matches the database. FilterData and filterdisplay then reapply the search
    ''' and the tier columns for the current mode.
    ''' </summary>
    Sub tampil()
        With DGV
            ' dtSN keeps every column of tbsnproduk. PilihSN adds a 'cek' column to it, and the
            ' Enter handler looks serials up in it by sn.
            dtSN = db.GetDatatable("select * from tbsnproduk ")
            .DataSource = db.GetDatatable("select id_produk,kode_produk,nama_produk,kategori,harga_pokok,harga_jual,harga_grosir_1,harga_grosir_2,qty_grosir_1,qty_grosir_2,stok ,csn from tbproduk  where status='aktif'")

            .ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray
            .BackgroundColor = Color.Beige

            .DefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(DGV.DefaultCellStyle.Font.FontFamily, 12)

            .Columns("csn").Visible = False
            .Columns("harga_pokok").Visible = False
            .Columns("harga_pokok").Visible = False

            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = 500


            .Columns("id_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' Pilih reads the product id through Cells(0), so id_produk must stay the first column
            ' of the query; it stays at its narrowest (.NET raises 0 to MinimumWidth, Mono throws).
            .Columns("id_produk").Width = .Columns("id_produk").MinimumWidth

            tCari.Text = ""

            ' The title colour tells wholesale mode apart from retail mode.
            If grosir Then
                lJudul.BackColor = Color.FromArgb(54, 3, 18)
            Else
                lJudul.BackColor = Color.FromArgb(27, 38, 73)
            End If


            FilterData()
            filterdisplay()
        End With
    End Sub
    ''' <summary>
    ''' Builds a row filter for DGV from tCari. For example, '3*ab' uppercases to '3*AB' and splits
    ''' into {'3','AB'}; because the first part is numeric, the name or code is searched for 'AB'.
    ''' The text 'ab*3' has a non-numeric first part, so it is searched whole.
    ''' </summary>
    Sub FilterData()
        Try
            Dim Filters As String
            If tCari.Text = "" Then
                ' An empty search compares the name with a single Chr(160) character instead of a
                ' pattern. Unless a product carries that exact name, no row passes and the grid is
                ' hidden below, leaving the cart in view.
                Filters = "nama_produk ='" & Chr(160) & "'"
            Else
                Dim Bagian() As String
                Bagian = Split(UCase(tCari.Text), UCase(Pengali), 2)


                If Bagian.Count = 1 Or Not IsNumeric(Bagian(0)) Then
                    Filters = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
                Else
                    ' A quantity with nothing after the separator, such as '5*', is treated like
                    ' an empty search.
                    If Bagian(1) = "" Then
                        Filters = "nama_produk ='" & Chr(160) & "'"
                    Else
                        Filters = "nama_produk like '%" & Replace(Bagian(1), "'", "''") & "%' or kode_produk like '%" & Replace(Bagian(1), "'", "''") & "%'"
                    End If
                End If

            End If

            DGV.Filter(Filters)

            ' An empty result hides DGV, and DGV_VisibleChanged then re-enables the cart buttons.
            ' Several key handlers treat a hidden DGV as meaning the cart, not the product list,
            ' is in front.
            If DGV.Rows.Count < 1 Then
                DGV.Visible = False

            Else
                DGV.Visible = True
                DGV.BringToFront()


            End If
        Catch ex As Exception

        End Try
        ' Runs even when filtering throws, so the help text keeps matching the grid state.
        Bantuan()
    End Sub

    ''' <summary>
    ''' Opening a modal child disables this form, so the help text switches to that child's hint
    ''' (see Bantuan).
    ''' </summary>
    Private Sub frmTambahJual_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        Bantuan()

    End Sub

    ''' <summary>
    ''' Each time the form is shown, the mode returns to the configured default, products and
    ''' customers reload, and ModeGrosir reopens a faktur if tNotrans holds one. refreshcustomer
    ''' must run before ModeGrosir because edit writes cCustomer.Text.
    ''' </summary>
    Private Sub frmTambahJual_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            grosir = Konfig.DefaultModeJual = clsConfig.ModeJual.Grosir
            tampil()
            refreshcustomer()
            ModeGrosir()
        End If
    End Sub

    ''' <summary>
    ''' Only wholesale mode lets the cashier pick a price level. Any tNotrans value other than the
    ''' 'OTOMATIS' placeholder is treated as a faktur to edit.
    ''' </summary>
    Sub ModeGrosir()

        cLevel.Enabled = grosir
        If grosir Then
            lJudul.Text = "Transaksi Penjualan Grosir"
        Else
            lJudul.Text = "Transaksi Penjualan Ecer"
        End If
        If tNotrans.Text <> "OTOMATIS" Then
            edit(tNotrans.Text)
            lJudul.Text = "Edit " & lJudul.Text
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the cart from tbpenjualan joined to tbdetailjual for faktur id, which is escaped
    ''' with MySqlHelper.EscapeString. Line numbers restart at 1, and each line keeps its stored
    ''' level.
    ''' </summary>
    Sub edit(ByVal id As String)
        If tNotrans.Text = "OTOMATIS" Then
        Else
            If dtList.Columns.Count = 0 Then LoadData()
            Dim dw As DataTable
            dw = db.GetDatatable("select TANGGAL,tbpenjualan.faktur,waktu,id_produk,kode_produk, nama_produk,harga_pokok, tbdetailjual.level,harga_jual,potongan, qty,tbdetailjual.total, nama_customer,operator from tbpenjualan,tbdetailjual where " & _
                                 " tbpenjualan.faktur=tbdetailjual.faktur  AND tbpenjualan.faktur='" & MySqlHelper.EscapeString(id & "") & "'")

            Dim drr As DataRow
            dtList.Rows.Clear()
            For i = 0 To dw.Rows.Count - 1
                With dtList
                    drr = dw.Rows(i)
                    .Rows.Add(drr("id_produk"), i + 1, drr("nama_produk"), drr("harga_pokok"),
                               drr("harga_jual"), drr("qty"),
                               drr("potongan"),
                              drr("total"), drr("level"))

                End With
            Next

            ' Header fields come from the first joined row, so a faktur without detail rows raises
            ' an exception here. The stored sale time is kept in tTanggal.Tag.
            cCustomer.Text = dw.Rows(0)("nama_customer")
            tTanggal.Text = Format(dw.Rows(0)("tanggal"), "yyyy-MM-dd")
            tTanggal.Tag = dw.Rows(0)("waktu")
            hitung()
        End If




    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    ''' <summary>
    ''' A right-click on a product row selects that row first, so cmPilih acts on the row that was
    ''' clicked.
    ''' </summary>
    Private Sub DGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DGV.CellContextMenuStripNeeded
        If e.RowIndex >= 0 Then
            Try
                sender.setBaris(e.RowIndex)
                e.ContextMenuStrip = menustrip
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Sums the subtotal column of listDGV and renumbers 'no'. Grid row i and dtList row i must be
    ''' the same line; this holds because listDGV_ColumnAdded makes every column unsortable.
    ''' Example: subtotals 15000 and 2500 give t = 17500, shown as 'Rp ' plus 17500 formatted with
    ''' no decimals.
    ''' </summary>
    Sub hitung()
        Bantuan()
        Try
            Dim t As Long

            t = 0

            With listDGV
                For i = 0 To .Rows.Count - 1
                    ' Dots and commas are stripped, so a value rendered with group separators
                    ' still adds as a plain number.
                    t += Regex.Replace(.Item("subtotal", i).Value, "[.,]", "")
                    dtList.Rows(i)("no") = i + 1 'RE-ENUMERATE DAFTAR
                Next
            End With
            ltotal.Text = "Rp " & FormatNumber(t, 0)
            total = FormatNumber(t, 0)
            ' Refreshes dgvSN for the selected line after the list changes.
            FILTERSN()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens frmPilihSNJual for a serial-tracked product. A boolean 'cek' column is rebuilt at
    ''' ordinal 0 of dtSN on each call. The Remove throws on the first call and that exception is
    ''' ignored. The shared dtSN view is filtered to this product, and the picker receives the
    ''' product row through buka.
    ''' </summary>
    Sub PilihSN(ByVal dr As DataGridViewRow)

        listDGV.Focus()
        frmPilihSNJual.Tag = dr.Cells("id_produk").Value
        With frmPilihSNJual.dgvSN
            .VirtualMode = False

            Try
                dtSN.Columns.Remove("cek")
            Catch ex As Exception

            End Try

            Dim koltambah As New DataColumn
            With koltambah
                .DataType = GetType(System.Boolean)
                .ColumnName = "cek"
                .DefaultValue = False
                .Unique = False

            End With
            dtSN.Columns.Add(koltambah)
            dtSN.Columns("cek").SetOrdinal(0)
            .DataSource = dtSN
            .Columns("id_produk").Visible = False
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns(0).Width = 30
            .Columns(0).HeaderText = ""
            ' The filter sits on dtSN.DefaultView, which the picker grid displays, so the counts
            ' on the next line cover this product only.
            dtSN.DefaultView.RowFilter = "id_produk='" & dr.Cells("id_produk").Value & "'"
            frmPilihSNJual.lKet.Text = "Terpilih : 0 Filter : " & .Rows.Count & "/" & .Rows.Count
            frmPilihSNJual.buka(dr)
            ' Select searches all of dtSN, not just the filtered view. If the search text equals a
            ' serial, that row's column 0 ('cek') is ticked, the picker recounts and LangsungTutup
            ' is set. With no match, the (0) index throws and the picker opens with nothing
            ' ticked.
            Try
                dtSN.Select("sn='" & tCari.Text & "'")(0)(0) = True
                frmPilihSNJual.hitung()
                frmPilihSNJual.LangsungTutup = True
            Catch ex As Exception

            End Try

        End With
        ShowForm(frmPilihSNJual, Me, True)

    End Sub
    ''' <summary>
    ''' Adds the chosen product row to the cart or sends it to a dialog. Serial-tracked products
    ''' (csn 'True') go to PilihSN unless stock is 0. Other products get a quantity from the
    ''' 'qty*term' syntax and a price for the current mode and level. They are then merged into an
    ''' existing line or appended, followed by hitung and an emptied search.
    ''' </summary>
    Sub Pilih(ByVal dr As DataGridViewRow)


        If dr.Cells("csn").Value = "True" Then
            If dr.Cells("stok").Value = 0 Then
                MsgBox("Tidak ada SN", MsgBoxStyle.Exclamation, "Peringatan")
                Exit Sub
            End If

            PilihSN(dr)

            Exit Sub
        End If


        ' nn starts at the chosen level and is lowered while the tier walk looks for a priced
        ' tier. It is stored as the line's level.
        Dim nn As Integer = cLevel.SelectedIndex


        Dim Bagian() As String
        Bagian = Split(UCase(tCari.Text), UCase(Pengali), 2)
        Dim pp As String
        Dim id_produk As String
        Dim hpokok As Long
        Dim hjual As Long
        Dim qty As Long
        Dim nama_produk As String
        Dim discrp As Long
        Dim subtotal As Long
        With dr
            id_produk = .Cells(0).Value
            nama_produk = .Cells("nama_produk").Value
            hpokok = .Cells("harga_pokok").Value
            ' Without a numeric prefix the quantity is 1, and the whole text is the term compared
            ' with the product code below.
            If Bagian.Count = 1 Or Not IsNumeric(Bagian(0)) Then
                qty = 1
                pp = tCari.Text
            Else
                qty = Bagian(0)
                pp = Bagian(1)
            End If
            ' Retail mode, or wholesale at level 0, uses harga_jual. Only wholesale at level 1 or
            ' 2 jumps to the tier lookup.
            If Not grosir Then
            ElseIf cLevel.SelectedIndex > 0 Then
                GoTo grosir
            End If
            hjual = .Cells("harga_jual").Value
            GoTo Disini
grosir:
            ' Walks down from the chosen tier while the price is 0 or less. Example: level 2 with
            ' harga_grosir_2 = 0 and harga_grosir_1 = 9000 ends at nn = 1 and a price of 9000. At
            ' nn = 0 there is no harga_grosir_0 column, so the lookup throws and harga_jual is
            ' taken.
            Dim cc As Double = .Cells("harga_grosir_" & cLevel.SelectedIndex).Value

            While cc <= 0
                nn -= 1
                Try
                    cc = .Cells("harga_grosir_" & nn).Value
                Catch ex As Exception
                    cc = .Cells("harga_jual").Value
                    Exit While
                End Try

            End While

            hjual = cc
Disini:

            discrp = 0

        End With

        ''''''''TAMBAH/UBAH'''''''''

        If UCase(pp) <> UCase(dr.Cells("kode_produk").Value) Then
            ' Reached when the term differs from the product code, ignoring case, for example a
            ' name fragment. Only an exact code or barcode adds directly. The dialog opens
            ' prefilled with the level, the quantity and hjual times quantity.
            With frmEditPilihJual
                .tambah(dr)
                .Text = "Tambah Penjualan"
                .cLevel.SelectedIndex = nn
                .tQty.Text = qty
                .tTotal.Text = hjual * qty

                ShowForm(frmEditPilihJual, Me, True)

            End With

            Exit Sub
        End If

        ' A shortfall only warns; answering Yes sells beyond the recorded stock.
        If dr.Cells("stok").Value < qty Then
            If MsgBox("Sisa stok tinggal : " & dr.Cells("stok").Value & vbCr & "Kurang : " & qty - dr.Cells("stok").Value & vbCr & "Apakah anda akan melanjutkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Stok Tidak Cukup") = MsgBoxResult.No Then Exit Sub
        End If


        ' A product already in the cart is merged and its quantities add. At level 0 in wholesale
        ' mode the price is re-tiered by CekGrosir for the new total. Example: with a tier at 10
        ' units and Konfig.GrosirQty on, buying 4 and then 6 moves the line to the tier price.
        With dtList
            For i = 0 To .Rows.Count - 1
                If id_produk = .Rows(i)("id_produk") Then

                    .Rows(i)("qty") = Nomer(qty) + Nomer(.Rows(i)("qty"))

                    If cLevel.SelectedIndex = 0 And grosir Then
                        .Rows(i)("harga") = CekGrosir(.Rows(i)("qty"), dr)
                    Else
                        .Rows(i)("harga") = hjual
                    End If

                    ' Line subtotal is (price minus per-unit discount) times qty, e.g. (50000 -
                    ' 2000) * 3 = 144000. CmTambah, CmKurang and CmHapus use the same formula.
                    .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))
                    listDGV.setBaris(i)
                    GoTo nextproses
                End If
            Next
            ' A new line at level 0 in wholesale mode is priced by CekGrosir for its own quantity.
            If cLevel.SelectedIndex = 0 And grosir Then hjual = CekGrosir(qty, dr)
            subtotal = (hjual * qty)
            .Rows.Add(id_produk, .Rows.Count + 1, nama_produk, hpokok, hjual, qty, discrp, subtotal, nn)
            listDGV.setBaris(.Rows.Count - 1)

nextproses:
            hitung()
            tCari.Text = ""

        End With
    End Sub
    ''' <summary>
    ''' Picks a price by quantity when Konfig.GrosirQty is on, otherwise harga_jual. Tier 2 is tried
    ''' before tier 1, and the first tier whose qty_grosir threshold is met with a price above 0
    ''' wins. At i = 0 the function falls back to harga_jual. Example: tier 1 at 10 units for 9000
    ''' and tier 2 at 50 units for 8500 give 9000 for 20 units, 8500 for 60 and harga_jual for 5.
    ''' </summary>
    Function CekGrosir(ByVal qty As Double, ByVal dr As DataGridViewRow) As Double
        If Not Konfig.GrosirQty Then Return dr.Cells("harga_jual").Value
        Dim s As Double
        With dr
            For i = 2 To 0 Step -1
                If i > 0 Then
                    If qty >= .Cells("qty_grosir_" & i).Value And .Cells("harga_grosir_" & i).Value > 0 Then
                        s = .Cells("harga_grosir_" & i).Value
                        Exit For
                    End If
                Else
                    If s = 0 Then
                        s = .Cells("harga_jual").Value
                    End If
                End If
            Next
        End With
        Return s
    End Function

    Private Sub CmPilih_Click(sender As Object, e As EventArgs) Handles cmPilih.Click
        Try
            Pilih(DGV.CurrentRow)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub FrmTambahJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadData()

    End Sub

    ''' <summary>
    ''' Defines the cart and serial-list schemas and binds the two cart grids. KeyPreview lets the
    ''' form's KeyPress and KeyDown see keys before the focused control, which scanner input and the
    ''' shortcuts depend on.
    ''' </summary>
    Sub LoadData()
        Me.KeyPreview = True
        With dtList.Columns
            .Add("id_produk")
            .Add("no")
            .Add("nama_produk")
            .Add("modal", GetType(System.Int32))
            .Add("harga", GetType(System.Int32))
            .Add("qty", GetType(System.Int32))
            .Add("disc_(rp)", GetType(System.Int32))
            .Add("subtotal", GetType(System.Int32))
            .Add("level", GetType(System.Int32))
        End With
        With listDGV
            .DataSource = dtList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .Columns("nama_produk").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("nama_produk").Width = Me.Width / 2.5
            .Columns("no").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns("no").Width = 50
            .Columns("id_produk").Visible = False
            .Columns("modal").Visible = False
            .Columns("level").Visible = False
        End With

        With dtSNList.Columns
            .Add("sn")
            .Add("id_produk")

        End With
        ' dgvSN gets this unbound button column before binding. Column 0 is therefore the 'x'
        ' delete button (see dgvSN_CellClick), column 1 is sn, and column 2 is id_produk, hidden
        ' below.
        Dim btn As New DataGridViewButtonColumn
        With btn.DefaultCellStyle
            .NullValue = "x"
            .Font = New Font("ARIAL", 8)


        End With
        With dgvSN
            .Columns.Add(btn)
            .DataSource = dtSNList
            .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .ColumnHeadersDefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.FontFamily, 14)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
            ' Its window is made now, while hidden: a grid first shown by dgvSN_RowStateChanged
            ' gets its rows rebuilt by Mono, which keeps the old selected row and then fails on it
            ' when the form closes.
            Call .Handle.ToInt64()


        End With
        Bantuan()
        ' tTanggal shows today for a new sale. Simpan stores Today and TimeOfDay itself, not this
        ' text.
        tTanggal.Text = Format(Today, "yyyy-MM-dd")
        tOperator.Text = Log.Username
    End Sub
    ''' <summary>
    ''' Resets for a new sale. Setting the customer index to 0 fires cCustomer_SelectedIndexChanged.
    ''' Clearing the lists before hitung leaves total at 0.
    ''' </summary>
    Sub KOSONGKAN()
        cCustomer.SelectedIndex = 0
        dtList.Rows.Clear()
        dtSNList.Rows.Clear()
        hitung()
        tCari.Focus()
        tCari.Text = ""
        cLevel.Text = "Umum"
        tAlamat.Text = "-"
        tTelp.Text = "-"
    End Sub
    ''' <summary>
    ''' Builds lInfo from the hints that match the current state. When the form is enabled, the
    ''' choice depends on whether DGV and the cart have rows; when it is disabled, it depends on
    ''' which modal child is visible.
    ''' </summary>
    Sub Bantuan()
        Dim j() As String = {"Ketikan nama produk atau kode produk ataupun Scan barcode produk! ", _
                               "Tekan [ENTER] untuk memilih! ", _
                               "Tekan [F2] untuk edit,", _
                               "[F10]/[F9]/[ENTER] untuk simpan,", _
                               "[DEL] untuk hapus,", _
                               "[F1] untuk reset! ", _
                          "Masukkkan qty/jumlah kemudian tekan [ENTER] atau tekan [ESC] untuk batal!", _
                          "Masukkan jumlah bayar kemudian tekan [ENTER] untuk melanjutkan!", _
                          "Masukkan secara manual keterangan dan lainnya kemudian [ENTER] untuk menyimpannya"}
        lInfo.Text = ""
        If Me.Enabled Then
            If DGV.RowCount = 0 And listDGV.RowCount = 0 Then
                lInfo.Text &= j(0)


            End If


            If DGV.RowCount > 0 Then
                lInfo.Text &= j(1)

            End If

            If listDGV.RowCount > 0 Then

                lInfo.Text &= j(2)
                lInfo.Text &= j(3)
                lInfo.Text &= j(4)
                lInfo.Text &= j(5)

            End If
        Else
            If frmEditPilihJual.Visible Then
                lInfo.Text &= j(6)
            End If
            If frmBayarJual.Visible Then
                lInfo.Text &= j(7)
            End If
            If frmLain.Visible Then
                lInfo.Text &= j(8)
            End If

        End If

    End Sub
    ''' <summary>
    ''' The first SELECT of the union supplies the column names UMUM, alamat, telp and level, plus a
    ''' literal walk-in row at index 0. Code throughout treats index 0 as the walk-in customer, with
    ''' '-' for address and phone.
    ''' </summary>
    Sub refreshcustomer()

        cCustomer.DataSource = db.GetDatatable("select 'UMUM','alamat','telp','level' union SELECT nama_customer,alamat_customer,telp,level from tbcustomer")
        cCustomer.DisplayMember = "UMUM"
        cCustomer.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Typing while focus is outside the text inputs is redirected into tCari, so scanning or
    ''' typing works while a grid has focus. Backspace trims the last character, and Enter and Tab
    ''' are left to KeyDown. Any selected text in tCari is replaced by the typed character.
    ''' </summary>
    Private Sub frmTambahJual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If Me.Enabled Then
                If Not tCari.Focused And Not cCustomer.Focused And Not tAlamat.Focused And Not tTelp.Focused Then


                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = Chr(8) Then
                        ' On empty text, Left is called with a length of -1. That throws and the
                        ' exception is swallowed, so Backspace does nothing.
                        tCari.Text = Strings.Left(tCari.Text, Len(tCari.Text) - 1)
                    ElseIf Not e.KeyChar = Chr(13) And Not e.KeyChar = Chr(9) Then

                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            tCari.SelectedText = e.KeyChar
                        End If
                    End If

                End If
            End If
            ' Asc 1 is the Ctrl+A control character. If neither tCari nor a customer box was
            ' focused, the branch above has just appended that character, so the last character
            ' is dropped before selecting all.
            If Asc(e.KeyChar) = 1 Then
                If Not tCari.Focused And Not cCustomer.Focused And Not tAlamat.Focused And Not tTelp.Focused Then
                    tCari.Focus()
                    tCari.Text = Strings.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts, active only while no modal child has disabled the form. Most function
    ''' keys click the matching button. F2, F9, F10 and Delete act only while DGV is hidden, so they
    ''' apply to the cart.
    ''' </summary>
    Private Sub frmTambahJual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown


        If Me.Enabled Then


            Try
                Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter on an empty search with a non-empty cart goes straight to
                    ' save-and-print.
                    If listDGV.RowCount > 0 And tCari.Text = "" Then
                        bCetak.PerformClick()
                        e.Handled = True
                        Exit Sub
                    End If
                    Dim Bagian() As String
                    Bagian = Split(UCase(tCari.Text), UCase(Pengali), 2)
                    Dim pp As String

                    If Bagian.Count = 1 Or Not IsNumeric(Bagian(0)) Then

                        pp = tCari.Text
                    Else

                        pp = Bagian(1)

                    End If
                    Dim df() As DataRow
                    ' A typed serial number narrows DGV to its product. For a serial-tracked
                    ' product with stock, the Pilih at the end then reaches PilihSN, which ticks
                    ' that serial.
                    df = dtSN.Select("sn='" & tCari.Text & "'")
                    If df.Length > 0 Then
                        DGV.Filter("id_produk='" & df(0)("id_produk") & "'")
                    Else
                        ' With two or more candidates showing, an exact code match in the full
                        ' product table decides what Enter picks.
                        If DGV.Rows.Count >= 2 Then
                            Dim dt As DataTable = DGV.DataSource
                            Dim dw() As DataRow = dt.Select("kode_produk='" & Replace(pp, "'", "''") & "'")
                            If dw.Length = 0 Then
                            ElseIf dw.Length > 0 Then
                                If DGV.CurrentRow.Cells("kode_produk").Value = dw(0)("kode_produk") And DGV.RowCount = 1 Then
                                ElseIf DGV.CurrentRow.Cells("kode_produk").Value = dw(0)("kode_produk") And dw.Length > 1 Then
                                    ' Several products share this code, so DGV is narrowed to that
                                    ' code and a Chr(160) is appended to the text. The append
                                    ' fires TextChanged, and the code filter then replaces that
                                    ' filter. On the next Enter no exact code matches, so Pilih
                                    ' opens the dialog for the highlighted row.
                                    MsgBox("Terdapat " & dw.Length & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", MsgBoxStyle.Exclamation, "Duplikasi Kode Barang")
                                    pp = DGV.CurrentRow.Cells("kode_produk").Value
                                    tCari.Text &= Chr(160)
                                    DGV.Filter("kode_produk='" & Replace(pp, "'", "''") & "'")
                                    DGV.Visible = True
                                    e.Handled = True
                                    Exit Select
                                ElseIf DGV.CurrentRow.Cells("kode_produk").Value <> dw(0)("kode_produk") And dw.Length > 0 Then


                                    ' The highlighted row is a different product from the code
                                    ' match. Yes moves the selection to the match, and No adds the
                                    ' highlighted row. Either way, Exit Select skips the Pilih
                                    ' below.
                                    Dim t As MsgBoxResult

                                    t = MsgBox("Terdapat kode barang " & pp & vbCr & "Tekan Yes untuk menggunakan kode produk ini" & vbCr & "Tekan No untuk melanjutkan", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Duplikasi Produk")
                                    Select Case t
                                        Case MsgBoxResult.Yes
                                            DGV.SetBarisX(dw(0)("id_produk"))
                                        Case MsgBoxResult.No
                                            Pilih(DGV.CurrentRow)
                                    End Select
                                    e.Handled = True
                                    Exit Select

                                End If

                            End If
                        End If
                    End If

                    Pilih(DGV.CurrentRow)

                    e.Handled = True
                Case Keys.Down
                    ' Arrow keys move within DGV while it shows; otherwise they move from the
                    ' search box into the cart.
                    If DGV.Visible Then
                        With DGV
                            .Focus()
                            .setBaris(.CurrentRow.Index + 1)


                        End With
                        e.Handled = True
                    ElseIf tCari.Focused Then
                        With listDGV
                            .Focus()
                            .setBaris(.CurrentRow.Index + 1)

                        End With
                        e.Handled = True
                    End If

                Case Keys.Up
                    If DGV.Visible Then
                        With DGV
                            .Focus()
                            .setBaris(.CurrentRow.Index - 1)


                        End With
                        e.Handled = True
                    ElseIf tCari.Focused Then
                        With listDGV
                            .Focus()
                            .setBaris(.CurrentRow.Index - 1)

                        End With
                        e.Handled = True
                    End If
                Case Keys.F1
                    bBaru.PerformClick()
                Case Keys.F2
                    If Not DGV.Visible Then
                        cmEdit.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.F3
                    bGrosir.PerformClick()
                    e.Handled = True
                Case Keys.F4
                    ' Alt+F4 is left to the normal window close.
                    If Not e.Alt Then
                        bCustomer.PerformClick()

                    End If
                Case Keys.F5
                    bRefresh.PerformClick()
                Case Keys.F7
                    tCari.Text = ""
                    bLain.PerformClick()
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
                Case Keys.F11
                    bPulsa.PerformClick()
                    e.Handled = True
                Case Keys.Delete
                    If Not DGV.Visible Then
                        cmHapus.PerformClick()
                        e.Handled = True
                    End If

                ' Opens the relevant context menu under the current row. The x position is a
                ' quarter of the form width; y adds the form top, the grid's top and the cell's
                ' top and height. listDGV sits at 0 inside Panel1, so Panel1's top is used for it.
                Case Keys.Apps
                    If DGV.Visible Then
                        Dim r As Rectangle
                        r = DGV.GetCellDisplayRectangle(2, DGV.CurrentRow.Index, True)
                        Dim x1 As Integer = Me.Left + (Me.Width / 4)
                        Dim y1 As Integer = Me.Top + DGV.Top
                        Dim x2 As Integer = r.Location.Y
                        Dim x3 As Integer = r.Height
                        menustrip.Show(x1, y1 + x2 + x3)
                        menustrip.Items(0).Select()
                    Else
                        Dim r As Rectangle
                        r = listDGV.GetCellDisplayRectangle(2, listDGV.CurrentRow.Index, True)
                        Dim x1 As Integer = Me.Left + (Me.Width / 4)
                        Dim y1 As Integer = Me.Top + listDGV.Parent.Top
                        Dim x2 As Integer = r.Location.Y
                        Dim x3 As Integer = r.Height
                        menudaftar.Show(x1, y1 + x2 + x3)
                        menudaftar.Items(0).Select()
                    End If

                End Select
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Two delete modes. With dgvSN focused and holding more than one serial, one serial is removed
    ''' and the line's quantity drops by 1. Otherwise the whole line and all its serials go, so a
    ''' line with one serial always leaves whole and qty keeps matching its serial count.
    ''' </summary>
    Private Sub CmHapus_Click(sender As Object, e As EventArgs) Handles cmHapus.Click
        Try

            If listDGV.CurrentRow.Index < 0 Then
                Exit Sub
            End If
            If dgvSN.Focused And dgvSN.RowCount > 1 Then
                If dgvSN.CurrentRow.Index < 0 Then
                    Exit Sub
                End If
                If MsgBox("Hapus SN : " & dgvSN.CurrentRow.Cells("sn").Value & " dari daftar " & listDGV.CurrentRow.Cells("nama_produk").Value, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Hapus SN") = MsgBoxResult.No Then Exit Sub
                ' These rows were added in memory and are still in the Added state, so Delete
                ' removes them from dtSNList at once.
                dtSNList.Select("sn='" & dgvSN.CurrentRow.Cells("sn").Value & "'")(0).Delete()
                Dim i As Integer = listDGV.CurrentRow.Index
                If i < 0 Then Exit Sub

                Dim ds As DataRow = dtList.Rows(i)
                ' Filtering DGV to the product makes DGV.CurrentRow its product row, which
                ' CekGrosir needs for the tier columns. CmTambah and CmKurang do the same.
                DGV.Filter("id_produk='" & ds("id_produk") & "'")
                Dim dr As DataGridViewRow = DGV.CurrentRow
                ds("qty") = Nomer(ds("qty")) - 1
                If ds("level") = 0 And grosir Then ds("harga") = CekGrosir(ds("qty"), dr)
                ds("subtotal") = (Nomer(Nomer(ds("harga")) - Nomer(ds("disc_(RP)"))) * Nomer(ds("qty")))
                ds = Nothing
                dgvSN.setBaris(0)
            Else
                If MsgBox("Hapus " & listDGV.CurrentRow.Cells("nama_produk").Value & " dari ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Hapus Daftar") = MsgBoxResult.No Then Exit Sub
                Dim ss As String = listDGV.CurrentRow.Cells("id_produk").Value
                Dim dw() As DataRow = dtSNList.Select("id_produk='" & ss & "'")
                For d = 0 To dw.Length - 1
                    Dim dr As DataRow = dw(d)
                    dr.Delete()
                Next

                dtList.Rows.Remove(dtList.Rows(listDGV.CurrentRow.Index))
                If listDGV.CurrentRow IsNot Nothing Then listDGV.setBaris(listDGV.CurrentRow.Index)
            End If
            hitung()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lines whose id contains '#' are not catalogue products. '#Lain' opens frmLain, and other '#'
    ''' lines (airtime) are refused. Product lines open frmEditPilihJual, with the quantity box
    ''' disabled when the line has serials shown.
    ''' </summary>
    Private Sub CmEdit_Click(sender As Object, e As EventArgs) Handles cmEdit.Click
        If listDGV.RowCount = 0 Then Exit Sub
        Try
            If listDGV.CurrentRow.Cells("id_produk").Value.ToString.Contains("#") Then
                If listDGV.CurrentRow.Cells("id_produk").Value = "#Lain" Then
                    frmLain.edit(listDGV.CurrentRow)
                    ShowForm(frmLain, Me, True)
                Else
                    MsgBox("Fitur edit belum tersedia untuk pulsa multi", MsgBoxStyle.Exclamation, "Peringatan")
                    Exit Sub
                End If
            Else
                With frmEditPilihJual
                    If dgvSN.Visible Then

                        .tQty.Enabled = False
                        .tDiskon.TabIndex = 0
                        .tQty.TabIndex = 1
                        .tQty.Enabled = False
                        .bSimpan.TabIndex = 2
                    Else
                        .tDiskon.TabIndex = 2
                        .tQty.TabIndex = 0
                        .bSimpan.TabIndex = 1

                    End If
                    .edit(listDGV.CurrentRow)
                End With

                ShowForm(frmEditPilihJual, Me, True)
            End If


        Catch ex As Exception
        End Try
    End Sub

    Private Sub listDGV_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles listDGV.CellContextMenuStripNeeded
        If e.RowIndex >= 0 Then
            Try
                sender.setBaris(e.RowIndex)
                e.ContextMenuStrip = menudaftar
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub Menudaftar_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles menudaftar.Opening

    End Sub

    Private Sub menudaftar_KeyDown(sender As Object, e As KeyEventArgs) Handles menudaftar.KeyDown
        If e.KeyData = Keys.Apps Then
            menudaftar.Close()
        End If
    End Sub

    ''' <summary>
    ''' While the product list shows, a close attempt only clears the search, which hides the list.
    ''' Otherwise the user must confirm.
    ''' </summary>
    Private Sub frmTambahJual_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DGV.Visible Then
            e.Cancel = True
            tCari.Text = ""
            Exit Sub
        End If
        If MsgBox("Keluar dari form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Tutup Form") = MsgBoxResult.No Then
            e.Cancel = True
        End If

    End Sub

    Private Sub menu_KeyDown(sender As Object, e As KeyEventArgs) Handles menustrip.KeyDown
        If e.KeyData = Keys.Apps Then
            menustrip.Close()
        End If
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
    ''' PageUp and PageDown change the quantity by one; Right moves into the serial list when it is
    ''' shown.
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
    ''' dgvSN.Visible stands for 'the selected line has serials'. Adding one more then goes through
    ''' Pilih and the serial picker instead of raising qty directly.
    ''' </summary>
    Private Sub CmTambah_Click(sender As Object, e As EventArgs) Handles cmTambah.Click
        Try
            If dgvSN.Visible Then
                DGV.Filter("id_produk='" & listDGV.CurrentRow.Cells("id_produk").Value & "'")
                Pilih(DGV.CurrentRow)
                Exit Sub
            End If
            Dim i As Integer = listDGV.CurrentRow.Index
            If i < 0 Then Exit Sub


            Dim dr As DataRow = dtList.Rows(i)
            DGV.Filter("id_produk='" & dr("id_produk") & "'")
            Dim dtg As DataGridViewRow = DGV.CurrentRow
            dr("qty") = Nomer(dr("qty")) + 1
            If dr("level") = 0 And grosir Then dr("harga") = CekGrosir(dr("qty"), dtg)
            dr("subtotal") = (Nomer(Nomer(dr("harga")) - Nomer(dr("disc_(RP)"))) * Nomer(dr("qty")))
            dr = Nothing
            hitung()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unsortable columns keep grid row order equal to dtList order. hitung and the delete and
    ''' quantity handlers rely on this when they index dtList by grid row.
    ''' </summary>
    Private Sub listDGV_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles listDGV.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Quantity cannot be lowered here on serial lines; serials are removed from dgvSN. Reaching 0
    ''' goes through cmHapus, which asks first and then removes the line.
    ''' </summary>
    Private Sub CmKurang_Click(sender As Object, e As EventArgs) Handles cmKurang.Click
        Try
            If dgvSN.Visible Then
                MsgBox("Tidak dapat mengurangi qty untuk item dengan SN", MsgBoxStyle.Exclamation, "Kesalahan")
                Exit Sub
            End If
            Dim i As Integer = listDGV.CurrentRow.Index
            If i < 0 Then Exit Sub
            Dim dr As DataRow = dtList.Rows(i)
            DGV.Filter("id_produk='" & dr("id_produk") & "'")
            Dim dtg As DataGridViewRow = DGV.CurrentRow
            If Nomer(dr("qty")) - 1 = 0 Then
                cmHapus.PerformClick()
                Exit Sub
            End If
            dr("qty") = Nomer(dr("qty")) - 1
            If dr("level") = 0 And grosir Then dr("harga") = CekGrosir(dr("qty"), dtg)
            dr("subtotal") = (Nomer(Nomer(dr("harga")) - Nomer(dr("disc_(RP)"))) * Nomer(dr("qty")))
            dr = Nothing
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saving without printing; Simpan reads cCetak after payment.
    ''' </summary>
    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        cCetak.Checked = False
        Proses()
    End Sub
    ''' <summary>
    ''' Stops on an empty cart or on a typed customer not in the list (SelectedIndex -1). It then
    ''' fills frmBayarJual with total and a change of -total.
    ''' </summary>
    Sub Proses()
        If listDGV.RowCount = 0 Then
            MsgBox("Tidak ada transaksi. Silahkan input data penjualan terlebih dahulu!", MsgBoxStyle.Exclamation, "Simpan Penjualan")
            tCari.Focus()
            Exit Sub
        End If
        If cCustomer.SelectedIndex < 0 Then
            MsgBox("Harap pilih customer dengan benar", MsgBoxStyle.Exclamation, "Simpan Penjualan")
            cCustomer.Focus()
            Exit Sub

        End If
        frmBayarJual.tTotal.Text = total
        frmBayarJual.tKembali.Text = -total
        ShowForm(frmBayarJual, Me, True)

    End Sub

    ''' <summary>
    ''' Writes the sale as one SQL batch built in sqll and run by the single Execute below. A
    ''' payment below total marks it 'Kredit', otherwise 'Tunai'. The faktur ft is shared by the
    ''' header, details, serial rows and airtime history.
    ''' </summary>
    Sub Simpan(ByVal bayar As Int32)
        Dim kedit As Boolean = bayar < total
        With db
            Dim ft As String = .Notis("tbpenjualan", "faktur", "JL", 10)
            Dim sqll As String = ""
            .Add()
            .Items("faktur", ft, False)
            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
            .Items("total", total, False)
            .Items("bayar", CStr(bayar), False)
            If kedit Then
                .Items("pembayaran", "Kredit", False)
            Else
                .Items("pembayaran", "Tunai", False)
            End If


            .Items("nama_customer", cCustomer.Text, False)
            If cCustomer.SelectedIndex = 0 Then
                .Items("alamat_customer", "-", False)
                .Items("telp", "-", False)
                .Items("keterangan", "-", False)
            Else
                ' Address and phone come from the bound table row at the selected index. That row
                ' lines up with the list because index 0 is the walk-in row.
                .Items("alamat_customer", cCustomer.DataSource.rows(cCustomer.SelectedIndex).item("alamat"), False)
                .Items("telp", cCustomer.DataSource.rows(cCustomer.SelectedIndex).item("telp"), False)
                .Items("keterangan", "-", False)
            End If
            .Items("operator", Log.Username, False)
            sqll &= .Update("tbpenjualan")
            Dim dr As DataRow
            For Each dr In dtList.Rows
                .Add()
                .Items("faktur", ft, False)
                .Items("id_produk", dr("id_produk"), False)
                .Items("nama_produk", dr("nama_produk").ToString, False)
                .Items("harga_pokok", dr("modal"), False)
                .Items("harga_jual", dr("harga"), False)
                .Items("qty", dr("qty"), False)
                .Items("potongan", dr("disc_(rp)"), False)
                .Items("total", dr("subtotal"), False)
                ' Profit is subtotal minus qty times modal. Example: qty 2 at 50000 with no
                ' discount and a modal of 40000 gives 100000 - 80000 = 20000.
                .Items("laba", CDbl(dr("subtotal")) - (CDbl(dr("qty")) * CDbl(dr("modal"))), False)
                .Items("level", dr("level"), False)
                ' '#' lines skip stock. Airtime lines take id_pulsa from GetAngka on the id, lower
                ' tbpulsa.saldo by the line's modal, and add a tbriwayatpulsa row tagged with the
                ' operator and ft.
                If dr("id_produk").ToString.Contains("#") Then
                    If dr("id_produk") = "#Lain" Then


                        .Items("kategori", "Lain-Lain", False)
                    Else

                        .Items("kategori", "Pulsa Multi", False)
                        sqll &= String.Format("update tbpulsa set saldo=saldo-{0} where id_pulsa={1};", dr("modal"), GetAngka(dr("id_produk")))

                        ' proses potong saldo disini
                        sqll &= String.Format("INSERT INTO tbriwayatpulsa VALUES('',CURDATE(),CURTIME(),{0},'{3}',0,{1},'{2}');", GetAngka(dr("id_produk")), dr("modal"), MySqlHelper.EscapeString(Log.Username & ""), ft)
                    End If
                    .Items("kode_produk", dr("id_produk"), False)
                    sqll &= .Update("tbdetailjual")
                Else
                    ' Category and code come from the loaded product table, so the product must be
                    ' in the active list that tampil loaded.
                    Dim cc As DataRow = DGV.DataSource.Select("id_produk='" & dr("id_produk") & "'")(0)
                    .Items("kategori", cc("kategori"), False)
                    .Items("kode_produk", cc("kode_produk"), False)
                    sqll &= .Update("tbdetailjual")
                    .Edit("id_produk='" & MySqlHelper.EscapeString(dr("id_produk").ToString) & "'")
                    ' The value is expression text rather than a number, e.g. 'stok-3' for three
                    ' units, passed with the True flag.
                    .Items("stok", "stok-" & dr("qty"), True)
                    sqll &= db.Update("tbproduk")
                    sqll &= SetMutasi(ft, CStr(dr("id_produk")), "penjualan", dr("qty"))
                End If
                ' Lines without chosen serials get one '-' placeholder per unit, so qty 3 adds
                ' three. This gives tbsnjual a row for every unit sold.
                If dtSNList.Select("id_produk='" & dr("id_produk") & "'").Length = 0 Then
                    For i = 1 To dr("qty")
                        dtSNList.Rows.Add("-", dr("id_produk"))
                    Next
                End If
            Next
            Dim drq As DataRow
            For Each drq In dtSNList.Rows
                .Add()
                .Items("faktur", ft, False)
                .Items("sn", drq("sn"), False)
                .Items("id_produk", drq("id_produk"), False)
                sqll &= .Update("tbsnjual")

                ' Removes one matching serial from stock. For a '-' placeholder, it matches only a
                ' tbsnproduk row whose sn is literally '-'.
                sqll &= "delete from tbsnproduk where sn='" & MySqlHelper.EscapeString(drq("sn").ToString) & "' and id_produk='" & MySqlHelper.EscapeString(drq("id_produk").ToString) & "' limit 1;"
            Next

            .Execute(sqll, True, True, True)

            ' A print failure after the batch has run only shows a message; the sale stays saved.
            If cCetak.Checked Then
                Try


                    CetakFaktur(ft, False, "", False)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan", MsgBoxStyle.Exclamation, "Kesalahan")
                End Try

            End If
            ' Reset, then tampil reloads stock and serials so sold items drop out.
            KOSONGKAN()
            tampil()
            MsgBox("Berhasil disimpan", MsgBoxStyle.Information, "Penjualan")
        End With
    End Sub

    Private Sub bEdit_Click(sender As Object, e As EventArgs) Handles bEdit.Click
        cmEdit.PerformClick()
    End Sub


    Private Sub bBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        If MsgBox("Reset daftar penjualan", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Penjualan") = MsgBoxResult.No Then Exit Sub
        KOSONGKAN()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles bCustomer.Click


        ShowForm(frmTambahCustomer, Me, True)

    End Sub

    ''' <summary>
    ''' Save with printing: cCetak is checked before Proses so Simpan prints after payment.
    ''' </summary>
    Private Sub bCetak_Click(sender As Object, e As EventArgs) Handles bCetak.Click
        cCetak.Checked = True
        Proses()
    End Sub


    Private Sub listDGV_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.CellMouseMove, listDGV.CellMouseMove
        If e.ColumnIndex >= 0 Then
            sender.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub listDGV_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellMouseLeave, listDGV.CellMouseLeave
        sender.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' While the product list is up, the delete and edit buttons are disabled and focus moves to
    ''' the list, so arrows and Enter act on products.
    ''' </summary>
    Private Sub DGV_VisibleChanged(sender As Object, e As EventArgs) Handles DGV.VisibleChanged
        bHapus.Enabled = Not DGV.Visible
        bEdit.Enabled = Not DGV.Visible
        Try
            If DGV.Visible Then DGV.Focus()


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' frmLain is emptied before it is shown for a new '#Lain' line.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles bLain.Click
        frmLain.Kosongkan()
        ShowForm(frmLain, Me, True)
    End Sub

    Private Sub listDGV_SelectionChanged(sender As Object, e As EventArgs) Handles listDGV.SelectionChanged
        FILTERSN()
    End Sub
    ''' <summary>
    ''' Shows in dgvSN only the real serials of the selected line, hiding '-' placeholders.
    ''' dgvSN_RowStateChanged then shows or hides dgvSN by its row count.
    ''' </summary>
    Sub FILTERSN()
        Try
            If listDGV.CurrentRow.Index < 0 Then Exit Sub
            dgvSN.Filter("id_produk='" & listDGV.CurrentRow.Cells(0).Value & "' and sn<>'-'")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dgvSN_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSN.CellClick
        If e.ColumnIndex = 0 Then
            cmHapus.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' An OrangeRed selection marks which of the two cart grids has focus.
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
            If Not DGV.Visible Then listDGV.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Visibility follows the row count, and CmTambah, CmKurang and CmEdit read it to tell serial
    ''' lines apart.
    ''' </summary>
    Private Sub dgvSN_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles dgvSN.RowStateChanged
        Try
            dgvSN.Visible = dgvSN.Rows.Count > 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub listDGV_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles listDGV.RowStateChanged
        If listDGV.Rows.Count = 0 Then dgvSN.Visible = False

    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        tampil()

    End Sub

    Private Sub bCetakUlang_Click(sender As Object, e As EventArgs) Handles bCetakUlang.Click
        Try


            ' Reprints the faktur that sorts highest in tbpenjualan. An empty table and a print
            ' failure both end in this message.
            CetakFaktur(db.GetDatatable("select faktur from tbpenjualan order by faktur desc limit 1")(0)(0), False, "", False)
        Catch ex As Exception
            MsgBox("Tidak ada transaksi sebelumnya atau printer tidak ditemukan ", MsgBoxStyle.Exclamation, "Gagal Cetak")
        End Try
    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        cmHapus.PerformClick()
    End Sub

    Private Sub dgvSN_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSN.CellContentClick

    End Sub

    ''' <summary>
    ''' The walk-in customer resets level, address and phone. For other customers, the level is
    ''' copied only in wholesale mode.
    ''' </summary>
    Private Sub cCustomer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cCustomer.SelectedIndexChanged
        If cCustomer.SelectedIndex = 0 Then
            cLevel.Text = "Umum"
            tAlamat.Text = "-"
            tTelp.Text = "-"
        Else
            If grosir Then
                cLevel.Text = GetItem(cCustomer, "level")
            End If
            tAlamat.Text = GetItem(cCustomer, "alamat")
            tTelp.Text = GetItem(cCustomer, "telp")
        End If
    End Sub
    ''' <summary>
    ''' Both tier columns are hidden first. Retail mode forces the walk-in customer and stops there.
    ''' At level 1 or 2, that tier's price and threshold columns replace harga_jual.
    ''' </summary>
    Sub filterdisplay()
        With DGV
            For i = 1 To 2
                .Columns("harga_grosir_" & i).Visible = False
                .Columns("qty_grosir_" & i).Visible = False
            Next
            If Not grosir Then
                cCustomer.SelectedIndex = 0

                Exit Sub
            End If

            If cLevel.SelectedIndex > 0 Then
                .Columns("harga_grosir_" & cLevel.SelectedIndex).Visible = True
                .Columns("harga_jual").Visible = False
                .Columns("qty_grosir_" & cLevel.SelectedIndex).Visible = True
            Else
                .Columns("harga_jual").Visible = True
            End If
        End With
    End Sub

    Private Sub cLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cLevel.SelectedIndexChanged
        filterdisplay()

    End Sub

    ''' <summary>
    ''' Toggles the mode and clears the cart, whose prices were set under the previous mode.
    ''' </summary>
    Private Sub bGrosir_Click(sender As Object, e As EventArgs) Handles bGrosir.Click
        grosir = Not grosir
        ModeGrosir()
        tampil()
        KOSONGKAN()
    End Sub

    Private Sub bPulsa_Click(sender As Object, e As EventArgs) Handles bPulsa.Click
        Try
            tCari.Clear()
            ShowForm(frmJualPulsa, Me, True)
        Catch
        End Try
    End Sub

End Class
