''' <summary>
''' Loads a semicolon-separated CSV into the temporary MySQL table tbsementara, shows it in the
''' grid, and lets the user map each product field to a grid column through the combo boxes in
''' Panel2. The flow runs Browse → Impor → OneOne → OneHeader/BuatKolom, and the save button then
''' writes every grid row into tbproduk. Each combo either names a grid column, read per row, or
''' holds literal text, written unchanged to every row. The combo's AccessibleDescription is the
''' target field name, and its Tag is the fallback text.
''' </summary>
Public Class frmImpor
    ''' <summary>
    ''' The lookup tables are loaded once per save. Only dtSupplier gains a row for each supplier
    ''' inserted in the loop, so a category or vendor name new to the database builds an insert
    ''' statement on every row that carries it.
    ''' </summary>
    Dim dt, dtProduk, dtSupplier, dtKategori, dtVendor As DataTable
    ''' <summary>
    ''' Holds one header list per combo. Combos bound to the same DataTable would share one binding
    ''' position, so picking a column in one would change all of them.
    ''' </summary>
    Dim dtkolom As New List(Of DataTable)

    ''' <summary>
    ''' Refreshes the product list so imported rows appear once this form closes.
    ''' </summary>
    Private Sub frmImpor_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmProduk.Tampil()
    End Sub

    Private Sub frmImpor_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim cfg As clsConfig = Konfig

        ' Quantity combos fall back to the configured default quantities instead of their designer
        ' Tag "0".
        cQty1.Tag = cfg.QtyGrosir1
        cQty2.Tag = cfg.QtyGrosir2

        cVendor.Visible = cfg.ShowVendor
        lVendor.Visible = cfg.ShowVendor

        lQty1.Visible = cfg.GrosirQty
        lQty2.Visible = cfg.GrosirQty

        cQty1.Visible = cfg.GrosirQty
        cQty2.Visible = cfg.GrosirQty
        cfg = Nothing
        ' Clears any temporary table left by an earlier import before a new file is loaded.
        db.Execute("drop table if exists tbsementara;", True, True, True)
    End Sub

    Sub Impor()
        Try
            Dim xImpor As New OpenFileDialog
            xImpor.FileName = ""

            xImpor.Filter = "CSV File(*.csv)|*.csv|All files (*.*)|*.*"

            If xImpor.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' Only the first line is used, to count columns. For example, "A01;Kabel;10" gives
            ' three columns for the temporary table.
            Dim isi As String = BacaFile(xImpor.FileName)
            Dim lines() = isi.Split(New Char() {ControlChars.Cr, ControlChars.Lf})
            Dim splits() = lines(0).Split(";"c)

            BuatTabelSementara(splits.Length)
            db.ImporCSVSilent("tbsementara", xImpor.FileName, If(isi.Contains(vbCrLf), "\r\n", "\n"))
            dt = db.GetDatatable("select * from tbsementara")
            dgv.DataSource = dt
            dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            ' Any failure in the steps above is reported, and the grid is cleared.
            OneOne()

        Catch ex As Exception
            dgv.DataSource = Nothing
            dt = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impor")
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles bBrowse.Click
        Impor()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cxHeader.CheckedChanged
        ' Does nothing until a file has been loaded into dt.
        If IsNothing(dt) Then Exit Sub
        OneOne()
    End Sub

    Sub OneOne()
        If cxHeader.Checked Then
            OneHeader()
        Else
            ' Reloading from tbsementara brings back the first row that OneHeader deleted, along
            ' with the default column names.
            dgv.DataSource = Nothing
            dt = db.GetDatatable("select * from tbsementara")
            dgv.DataSource = dt
        End If

        BuatKolom()
    End Sub
    Sub OneHeader()
        Try
            For a = 0 To dgv.ColumnCount - 1
                dgv.Columns(a).HeaderText = dt.Rows(0).Item(a)
                ' Spaces become underscores because the save loop looks up cells by combo text
                ' with the same replacement. The two must stay in step.
                dgv.Columns(a).Name = Replace(dt.Rows(0).Item(a), " ", "_")
            Next
            ' Marking the row deleted hides it from the bound grid.
            dt.Rows(0).Delete()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every combo's choices from the current grid headers.
    ''' </summary>
    Sub BuatKolom()
        dtkolom.Clear()
        Dim nda As Integer
        Dim dtKol As DataTable

        For Each ctrl As Control In Panel2.Controls
            If ctrl.GetType = GetType(ComboBox) Then

                Dim cmb As ComboBox = ctrl

                dtKol = New DataTable


                With dtKol
                    .Columns.Add("nama")

                    For a = 0 To dgv.ColumnCount - 1
                        .Rows.Add(dgv.Columns(a).HeaderText)
                    Next


                End With


                dtkolom.Add(dtKol)


                cmb.DataSource = dtkolom(dtkolom.Count - 1)
                cmb.DisplayMember = "nama"


                Try
                    If cmb.Visible Then
                        ' The default mapping follows TabIndex: cKode (0) takes the first column,
                        ' cNama (1) the second, and so on through cQty2 (11). If the file has
                        ' fewer columns, the out-of-range index throws, and the catch falls back
                        ' to the Tag text.
                        cmb.SelectedIndex = cmb.TabIndex
                    Else
                        ' Hidden combos never map a column; they always write their Tag value.
                        cmb.Text = cmb.Tag
                        cmb.BackColor = Color.White
                        nda += 1
                    End If
                Catch ex As Exception
                    cmb.Text = cmb.Tag
                    cmb.BackColor = Color.White
                End Try

            End If


        Next

    End Sub

    ''' <summary>
    ''' Shading shows the mapping state: ButtonFace means a grid column is selected, and white means
    ''' the text is a literal value.
    ''' </summary>
    Private Sub ComboBox9_TextChanged(sender As Object, e As System.EventArgs) Handles cSupplier.TextChanged, cKategori.TextChanged, cVendor.TextChanged, cNama.TextChanged, cKode.TextChanged, cStok.TextChanged, cPokok.TextChanged, cJual.TextChanged, cGrosir1.TextChanged, cGrosir2.TextChanged, cQty1.TextChanged, cQty2.TextChanged
        Dim cmb As ComboBox = sender
        If cmb.SelectedIndex < 0 Then
            cmb.BackColor = Color.White
        Else
            cmb.BackColor = Color.FromKnownColor(KnownColor.ButtonFace)
        End If
    End Sub

    Private Sub cGrosir2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cGrosir2.SelectedIndexChanged

    End Sub

    Private Sub cKode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cKode.SelectedIndexChanged

    End Sub

    Private Sub cQty2_Leave(sender As System.Object, e As System.EventArgs) Handles cStok.Leave, cKode.Leave, cKategori.Leave, cQty2.Leave, cQty1.Leave, cPokok.Leave, cNama.Leave, cJual.Leave, cGrosir2.Leave, cGrosir1.Leave, cSupplier.Leave, cVendor.Leave
        ' Leaving a combo empty restores its default Tag text.
        If sender.text = "" Then
            sender.text = sender.tag
        End If
    End Sub

    Private Function EscSql(ByVal s As String) As String
        ' Escapes text for a MySQL string literal, where backslash is an escape character. For
        ' example, O'Neil\ becomes O''Neil\\.
        Return Replace(Replace(s, "\", "\\"), "'", "''")
    End Function

    Private Function EscFilter(ByVal s As String) As String
        ' DataTable.Select filters only need quotes doubled; backslash has no special meaning
        ' there.
        Return Replace(s, "'", "''")
    End Function

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles bSimpan.Click
        Dim db = Aplikasi_Kasir_Grosir_Konter_HP.db
        dtProduk = db.GetDatatable("select * from tbproduk")
        dtSupplier = db.GetDatatable("select * from tbsupplier")
        dtVendor = db.GetDatatable("select * from tbvendor")
        dtKategori = db.GetDatatable("select * from tbkategori")

        ' Every product is deactivated before the loop. Only rows written below are set back to
        ' AKTIF, so products missing from the file stay NON AKTIF.
        If cxGanti.Checked Then
            db.Execute("update tbproduk set status='NON AKTIF'", True, True, True)
        End If

        Dim supid, katid, vendid, kode, nama, query As String

        For a = 0 To dgv.Rows.Count - 1
            query = ""
            Dim xrow As DataGridViewRow = dgv.Rows(a)

            Try
                ' If no grid column has this name, the lookup throws and the combo text itself is
                ' used. With the Tag "SALES", every row gets supplier SALES.
                supid = xrow.Cells(Replace(cSupplier.Text, " ", "_")).Value
            Catch ex As Exception
                supid = cSupplier.Text
            End Try

            If dtSupplier.Select("nama_supplier='" & EscFilter(supid) & "'").Length = 0 Then
                Dim sid = db.Notis("tbsupplier", "id_supplier", "S", 4)
                query = query & "insert into tbsupplier values('" & _
                sid & "','" & _
                EscSql(supid) & "','-','-','-') on duplicate key update id_supplier=id_supplier;"
                Dim rSup As DataRow = dtSupplier.NewRow()
                rSup("id_supplier") = sid
                rSup("nama_supplier") = supid
                dtSupplier.Rows.Add(rSup)

            End If

            Try
                katid = xrow.Cells(Replace(cKategori.Text, " ", "_")).Value
            Catch ex As Exception
                katid = cKategori.Text
            End Try

            If dtKategori.Select("kategori='" & EscFilter(katid) & "'").Length = 0 Then
                query += "insert into tbkategori values('" & _
                EscSql(katid) & "','" & EscSql(katid) & "') on duplicate key update kategori=kategori;"

            End If

            Try
                vendid = xrow.Cells(Replace(cVendor.Text, " ", "_")).Value
            Catch ex As Exception
                vendid = cVendor.Text
            End Try

            If dtVendor.Select("vendor='" & EscFilter(vendid) & "'").Length = 0 Then
                query += "insert into tbvendor values('" & _
                EscSql(vendid) & "','" & EscSql(vendid) & "') on duplicate key update vendor=vendor;"

            End If

            ' In replace mode, an existing product is matched by code first, then by name.
            ' Otherwise every row is added with a new id.
            If cxGanti.Checked = True Then
                Try
                    kode = xrow.Cells(Replace(cKode.Text, " ", "_")).Value
                Catch ex As Exception
                    kode = cKode.Text
                End Try

                Try
                    nama = xrow.Cells(Replace(cNama.Text, " ", "_")).Value
                Catch ex As Exception
                    nama = cNama.Text
                End Try

                If dtProduk.Select("kode_produk='" & EscFilter(kode) & "'").Length > 0 Then
                    db.Edit("kode_produk='" & EscSql(kode) & "'")
                ElseIf dtProduk.Select("nama_produk='" & EscFilter(nama) & "'").Length > 0 Then
                    db.Edit("nama_produk='" & EscSql(nama) & "'")
                Else
                    Dim nid = db.Notis("tbProduk", "id_produk", "B", 7)
                    db.Add()
                    db.Items("id_produk", nid)
                End If
            Else
                Dim nid = db.Notis("tbProduk", "id_produk", "B", 7)
                db.Add()
                db.Items("id_produk", nid)
            End If

            For Each ctrl As Control In Panel2.Controls
                If ctrl.GetType = GetType(ComboBox) Then
                    Dim cmb As ComboBox = ctrl
                    ' "OTOMATIS" generates a product code instead of reading a column.
                    If cmb.Text = "OTOMATIS" Then
                        db.Items(cmb.AccessibleDescription, db.Notis("tbProduk", "kode_produk", "B", 7))

                    Else
                        Try
                            Dim xx As String = xrow.Cells(Replace(cmb.Text, " ", "_")).Value
                            db.Items(cmb.AccessibleDescription, xx)
                        Catch ex As Exception
                            db.Items(cmb.AccessibleDescription, cmb.Text)
                        End Try

                    End If
                End If
            Next
            db.Items("status", "AKTIF")
            db.Items("csn", False)

            ' The supplier, category and vendor inserts are placed ahead of the product statement
            ' and run in one Execute call.
            query += db.Update("tbproduk")

            db.Execute(query, True, True, True)

            ' For row index 0 of 3 rows, this gives 1/3*100 ≈ 33.3, stored as 33. The last row
            ' always reaches 100.
            pb.Value = ((a + 1) / dgv.RowCount) * 100
            Application.DoEvents()
        Next

        db = Nothing
        MsgBox("Berhasil diimpor", MsgBoxStyle.Information, "Impor")
    End Sub
End Class
