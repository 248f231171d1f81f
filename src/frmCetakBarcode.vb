Public Class frmCetakBarcode
    Private WithEvents Preview As clsPreview
    Dim dt As New DataTable
    Dim dtt As New DataTable
    ''' <summary>
    ''' Reloads active products into the search grid and pushes the saved preset into the option
    ''' controls. Clearing tCari already fires TextChanged and so FilterData, and the explicit
    ''' FilterData call runs the same filter again. refreshdata comes last, so the preset is in
    ''' place each time the form is shown.
    ''' </summary>
    Public Sub tampil()
        With dgv
            .DataSource = db.GetDatatable("select id_produk,kode_produk, nama_produk,harga_jual,stok from tbproduk  where  status='aktif'")
            .Columns("id_produk").Visible = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            tCari.Text = ""
            FilterData()
            refreshdata()
        End With
    End Sub
    ''' <summary>
    ''' Adds the selected search result to dt, the label list. When the search grid is hidden there
    ''' is no valid selection, so nothing happens. Any exception, such as a missing current row,
    ''' ends the method without a message.
    ''' </summary>
    Sub pilih()
        Try
            If Not dgv.Visible Then
                Exit Sub
            End If
            Dim jumlah As String
            Dim item As DataRow
            ' Asks again until the answer is numeric. Cancel or a blank answer returns an empty
            ' string, which leaves the list unchanged.
            Do While (1 = 1)
                jumlah = InputBox("Masukkan jumlah/qty", "Jumlah", 1)
                If jumlah = "" Then
                    Exit Sub
                ElseIf IsNumeric(jumlah) Then
                    Exit Do
                Else
                    MsgBox("Masukkan angka dengan benar", MsgBoxStyle.Exclamation, "Kesalahan")
                End If
            Loop
            With dgv.CurrentRow
                ' daftar_produk is a display string of code, upper-cased name and quantity,
                ' separated by carriage returns.
                Dim daftarproduk As String = .Cells(1).Value & vbCr & UCase(.Cells(2).Value)
                For Each item In dt.Rows
                    ' A product already in the list is matched on column 0, id_produk. Its
                    ' quantity is added to the existing total instead of a second row being
                    ' created.
                    If item.Item(0) = .Cells(0).Value Then
                        'Menambah qty produk yang sudah ada di daftar
                        item.Item(4) += CDbl(jumlah)
                        ' dt's columns are untyped, so the quantity is stored as text and the +=
                        ' above adds numerically. For example, "2" plus an entry of 3 gives 5, and
                        ' the caption becomes "KODE\rNAMA\r5 x".
                        daftarproduk &= vbCr & item.Item(4) & " x"
                        item.Item(5) = daftarproduk
                        GoTo grid
                    End If
                Next
                daftarproduk = daftarproduk & vbCr & jumlah & " x"
                ' The argument order must follow the column order set up in LoadList: id, code,
                ' name, price, qty, caption.
                dt.Rows.Add(.Cells(0).Value, .Cells(1).Value, UCase(.Cells(2).Value), .Cells(3).Value, jumlah, daftarproduk)
grid:
                listdgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                listdgv.Columns("id_produk").Visible = False
            End With
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
    Private Sub frmCetakBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Memberi kondisi ketika tombol ditekan
        If Me.Enabled Then
            Try
                'Menyimpan isi dari textbox tCari ke dalam variable kodeproduk
                Dim kodeproduk As String
                Dim jumlah As Integer
                Select Case e.KeyCode
                    ' With KeyPreview on, Enter in the search box arrives here. If several rows
                    ' match and the current one's code equals the typed text exactly, ignoring
                    ' case, the user must choose among those duplicates first.
                    Case Keys.Return
                        'Jika terdapat lebih dari 1 produk dengan kode yang sama
                        kodeproduk = tCari.Text
                        jumlah = 0
                        For Each r As DataGridViewRow In dgv.Rows
                            If UCase(r.Cells("kode_produk").Value) = UCase(kodeproduk) Then jumlah += 1
                        Next
                        If jumlah > 1 Then
                            If UCase(dgv.CurrentRow.Cells("kode_produk").Value) = UCase(kodeproduk) Then
                                MsgBox("Terdapat " & jumlah & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", MsgBoxStyle.Exclamation, "Duplikasi Kode Barang")
                                'Ambil data barang variable kodeproduk
                                'Menambahkan text diakhir teks secara otomatis untuk trigger filter data pada datagridview dgv
                                'Mengubah visibility datagridview dgv
                                kodeproduk = dgv.CurrentRow.Cells("kode_produk").Value
                                ' Appending Chr(160) makes the search text differ from the code.
                                ' The next Enter therefore fails the equality test above and goes
                                ' straight to pilih. The append also fires FilterData through
                                ' TextChanged.
                                tCari.Text = tCari.Text & Chr(160) 'CHR160 = " "
                                ' This exact-code filter must come after the text change above,
                                ' because otherwise the LIKE filter run by TextChanged would
                                ' replace it. Single quotes are doubled so a code containing one
                                ' stays a valid filter expression.
                                dgv.Filter("kode_produk='" & Replace(kodeproduk, "'", "''") & "'")
                                dgv.Visible = True
                                GoTo selesai
                            End If
                        End If
                        pilih()
selesai:
                        e.Handled = True
                    Case Keys.Down
                        'Membuat pilihan dalam datagridview dgv bergerak kebawah
                        If dgv.Visible AndAlso (tCari.Focused OrElse dgv.Focused) Then
                            With dgv
                                .Focus()
                                .setBaris(.CurrentRow.Index + 1)
                                e.Handled = True
                            End With
                        End If
                    Case Keys.Up
                        'Membuat pilihan dalam datagridview dgv bergerak keatas
                        If dgv.Visible AndAlso (tCari.Focused OrElse dgv.Focused) Then
                            With dgv
                                .Focus()
                                .setBaris(.CurrentRow.Index - 1)
                                e.Handled = True
                            End With
                        End If
                    Case Keys.Escape
                        'Menyembunyikan datagridview
                        If dgv.Visible Then
                            dgv.Visible = False
                        End If
                End Select
            Catch ex As Exception
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub frmCetakBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    ''' <summary>
    ''' Builds both tables and the list grid. Form Load calls it once, and a second call would try
    ''' to add columns that already exist.
    ''' </summary>
    Sub LoadList()

        With dt.Columns
            .Add("id_produk")
            .Add("Kode_produk")
            .Add("nama_produk")
            .Add("harga_jual")
            .Add("qty")
            .Add("daftar_produk")
        End With

        ' dtt holds one row per physical label, built from dt just before printing or previewing.
        With dtt.Columns
            .Add("Kode_produk")
            .Add("nama_produk")
            .Add("harga_jual")
        End With

        With listdgv
            ' The hidden column indexes below rely on dt's column order: id, price and caption are
            ' hidden, leaving code, name and qty visible.
            .DataSource = dt
            'Memasukkan button dalam datagridview
            Dim col = New System.Windows.Forms.DataGridViewButtonColumn
            col.Name = "AKSI"
            ' AKSI cells have no value, so NullValue supplies the "Hapus" button caption.
            col.DefaultCellStyle.NullValue = "Hapus"
            .Columns(0).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns.Add(col)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End With

        ' The option panel starts collapsed at 30. bSetting_Click switches between 30 and the
        ' designer height of 136.
        Panel1.Height = 30
        dgv.Top = Panel1.Height - 5
        dgv.Height = Me.Height - dgv.Top - 10
    End Sub
    Private Sub frmCetakBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub
    Sub refreshdata()
        ' Tag works as a loading guard. Every settings handler writes to the preset only when Tag
        ' is 1. While it is 0, filling the controls here does not write half-loaded values back.
        tNama.Tag = 0
        CheckPrinter(Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset))
        Dim pr As clsSetting.cPrinter = Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset)
        ' The preset's Mode is stored as "layout#mode". For example, "Grid#Page" splits into
        ' cLayout "Grid" and cMode "Page", and the value must contain a '#' for index 1 to exist.
        cLayout.Text = pr.Mode.ToString.Split("#"c)(0)
        cMode.Text = pr.Mode.ToString.Split("#"c)(1)
        ' The printer list is filled before Text is assigned. cPrinter is a DropDownList, so its
        ' Text can only select an item that is already in the list.
        Setting.PrinterBarcode.ListPrinterToCombobox(cPrinter)
        cPrinter.Text = pr.NamaPrinter
        tKiriBarcode.Text = pr.Margins.Left
        tKananBarcode.Text = pr.Margins.Right
        tBawahBarcode.Text = pr.Margins.Bottom
        tAtasBarcode.Text = pr.Margins.Top
        tLebarBarcode.Text = pr.Ukuran.Width
        tTinggiBarcode.Text = pr.Ukuran.Height
        cxToko.Checked = pr.ShowNamaToko
        cxKode.Checked = pr.ShowKode
        cxNama.Checked = pr.ShowNamaProduk
        cxHarga.Checked = pr.ShowHarga
        tBarcodeSize.Text = pr.BarcodeSize
        tNama.Text = pr.NamaToko
        tNama.Tag = 1
        pr = Nothing
    End Sub
    Private Sub frmCetakBarcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets frmCetakBarcode_KeyDown see Enter and the arrow keys typed in tCari.
        KeyPreview = True
        LoadList()

    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
    Sub FilterData()
        Try
            Dim sql As String
            If tCari.Text = "" Then
                ' An empty search compares the name with a single Chr(160), which only matches a
                ' name made of exactly that character. In practice the grid ends up empty and is
                ' hidden.
                sql = "nama_produk ='" & Chr(160) & "'" 'CHR160 = " "
            Else
                ' A LIKE match on either the name or the code. Doubled quotes keep user text from
                ' breaking the filter expression.
                sql = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
            End If
            dgv.Filter(sql)
            If dgv.Rows.Count = 0 Then
                dgv.Visible = False
            Else
                ' Results are placed just below the option panel and brought to the front over the
                ' preview area.
                dgv.Top = Panel1.Height
                dgv.Visible = True
                dgv.BringToFront()
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub tCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
        FilterData()
    End Sub

    Private Sub frmCetakBarcode_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Each time the form becomes visible, the products and settings are reloaded. Rows
            ' already in the label list are kept.
            SelectMenu(My.Forms.frmAlat.mnCetakBarcode)
            tampil()
        End If

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click

    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        pilih()
    End Sub

    Private Sub listdgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles listdgv.CellContentClick
        ' RowIndex -1 is the header row. Only the AKSI button column deletes.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso listdgv.Columns(e.ColumnIndex).Name = "AKSI" Then
            hapus()
        End If
    End Sub
    Sub hapus()
        Try
            ' The grid's row index is used as the index into dt. This relies on listdgv showing dt
            ' in its own order, which is kept by making every column non-sortable in
            ' listdgv_ColumnAdded.
            dt.Rows.Remove(dt.Rows(listdgv.CurrentRow.Index))
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub listdgv_ColumnAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles listdgv.ColumnAdded
        ' Keeps row order equal to dt's order so that hapus removes the row that was clicked.
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub listdgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listdgv.KeyDown
        If e.KeyCode = Keys.Delete Then
            hapus()
        End If
    End Sub

    Private Sub Splitter1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Splitter1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While the left button is held, the list grid widens by the mouse's X offset from the
            ' splitter. A drag to the left gives a negative X and shrinks it.
            listdgv.Width += e.X
        End If
    End Sub

    Private Sub bPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrint.Click
        ' Only one preview control is kept: the old one is disposed before a new one replaces it
        ' in pPreview.
        If Not IsNothing(Preview) Then
            Preview.Dispose()
        End If

        ' Clearing the search hides the result grid so it does not cover the preview.
        tCari.Clear()
        dtt.Rows.Clear()

        Dim item As DataRow
        For Each item In dt.Rows
            ' Each list row is expanded into qty identical label rows. For example, qty 3 adds
            ' three rows of the same code, name and price, and qty 0 adds none. Column names
            ' differ only in case from dt's, and DataRow lookup is case-insensitive here.
            For i As Integer = 1 To item("qty")
                dtt.Rows.Add(item("kode_produk"), item("nama_PRODUK"), item("harga_jual"))
            Next
        Next
        ' The preview path keeps the returned control and docks it to fill pPreview. bCetak_Click
        ' makes the same call with False and discards the result.
        Preview = CetakBarcode(cLayout.Text, cMode.Text, dtt, "", True)
        pPreview.Controls.Add(Preview)

        With Preview
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub listdgv_RowStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles listdgv.RowStateChanged

    End Sub

    Private Sub tNama_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tNama.Leave
        ' A blank shop name falls back to the profile's shop name before it is saved.
        If tNama.Text = "" Then
            tNama.Text = Setting.Profil.NamaToko
        End If

        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).NamaToko = tNama.Text
        End If
    End Sub

    Private Sub cLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cLayout.SelectedIndexChanged, cMode.SelectedIndexChanged
        If tNama.Tag = 1 Then
            ' One handler serves both combos and always rewrites the combined "layout#mode"
            ' string.
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).Mode = cLayout.Text & "#" & cMode.Text
        End If
    End Sub

    Private Sub cPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPrinter.SelectedIndexChanged
        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).NamaPrinter = cPrinter.Text
        End If
    End Sub

    Private Sub tLebarBarcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tLebarBarcode.Leave, tTinggiBarcode.Leave
        If tNama.Tag = 1 Then
            ' A negative entry is reset to 0. The preset size is then rebuilt from both boxes
            ' together, so leaving either one saves width and height.
            If sender.value < 0 Then
                sender.text = 0
            End If

            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).Ukuran = New Size(tLebarBarcode.Value, tTinggiBarcode.Value)
        End If
    End Sub

    Private Sub tKiriBarcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tKiriBarcode.Leave, tKananBarcode.Leave, tAtasBarcode.Leave, tBawahBarcode.Leave
        If tNama.Tag = 1 Then
            If sender.value < 0 Then
                sender.text = 0
            End If

            ' Printing.Margins takes left, right, top, bottom in that order, which is why top
            ' comes before bottom here.
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).Margins = New Printing.Margins(tKiriBarcode.Value, tKananBarcode.Value, tAtasBarcode.Value, tBawahBarcode.Value)
        End If
    End Sub

    Private Sub cxKode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxKode.CheckedChanged
        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).ShowKode = cxKode.Checked
        End If
    End Sub

    Private Sub cxharga_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxHarga.CheckedChanged
        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).ShowHarga = cxHarga.Checked
        End If
    End Sub

    Private Sub cxnama_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxNama.CheckedChanged
        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).ShowNamaProduk = cxNama.Checked
        End If
    End Sub

    Private Sub cxtoko_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxToko.CheckedChanged
        If tNama.Tag = 1 Then
            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).ShowNamaToko = cxToko.Checked
        End If
    End Sub

    Private Sub bSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSetting.Click
        ' The height value 136 identifies the expanded state, and 30 the collapsed one.
        If Panel1.Height = 136 Then
            Panel1.Height = 30
            bSetting.Text = "Show Option"

        Else
            Panel1.Height = 136
            bSetting.Text = "Hide Option"
        End If
        ' The search grid is moved to sit just under the panel's new height.
        dgv.Top = Panel1.Height - 5
        dgv.Height = Me.Height - dgv.Top - 10

    End Sub

    Private Sub bCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCetak.Click
        ' The label rows are rebuilt from dt with the same expansion as bPrint_Click. Unlike the
        ' preview path, the search box is not cleared.
        dtt.Rows.Clear()

        For Each item As DataRow In dt.Rows
            For i As Integer = 1 To item("qty")
                dtt.Rows.Add(item("kode_produk"), item("nama_PRODUK"), item("harga_jual"))
            Next
        Next

        CetakBarcode(cLayout.Text, cMode.Text, dtt, "", False)

    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            ' When the result grid has focus, typed characters are forwarded to tCari so the
            ' search can continue without clicking back.
            If Not tCari.Focused Then
                If Asc(e.KeyChar) = Keys.Escape Then
                    Exit Sub
                End If
                If e.KeyChar = Chr(8) Then
                    ' On an empty search box, Left gets a negative length and throws, and the
                    ' Catch below ignores it.
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                ElseIf Not e.KeyChar = Chr(13) And Not e.KeyChar = Chr(9) Then
                    If tCari.SelectionLength = 0 Then
                        tCari.AppendText(e.KeyChar)
                    Else
                        ' The typed character replaces only the selected range.
                        tCari.SelectedText = e.KeyChar
                    End If
                End If
                ' Character code 1 is Ctrl+A. The line above has already appended it, so it is
                ' removed again before all of the search text is selected.
                If Asc(e.KeyChar) = 1 Then
                    tCari.Focus()
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Empties the whole label list. The saved settings are not affected.
        dt.Rows.Clear()
    End Sub

    Private Sub tLebarBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tLebarBarcode.TextChanged

    End Sub

    Private Sub tBarcodeSize_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBarcodeSize.Leave
        If tNama.Tag = 1 Then
            ' Negative sizes are reset to 0 before the barcode size is saved to the current
            ' preset.
            If sender.value < 0 Then
                sender.text = 0
            End If

            Setting.PrinterBarcode(Setting.PrinterBarcode.CurrentPreset).BarcodeSize = tBarcodeSize.Value
        End If
    End Sub

    Private Sub tBarcodeSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBarcodeSize.TextChanged

    End Sub
End Class
