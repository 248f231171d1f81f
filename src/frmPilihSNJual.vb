Imports System.Windows.Forms
Public Class frmPilihSNJual
    ''' <summary>
    ''' When set, showing the form immediately runs the add through bTambah, so selections already
    ''' checked are added without cashier input.
    ''' </summary>
    Public LangsungTutup As Boolean = False

    ''' <summary>
    ''' Stores the product's row for the later CekGrosir calls in tambah.
    ''' </summary>
    Sub buka(dr As DataGridViewRow)
        dr2 = dr
    End Sub
    ''' <summary>
    ''' Counts checked rows across the whole table, including rows the current filter hides, and
    ''' shows that count beside the filtered and total row counts. The count is kept in lKet.Tag,
    ''' which tambah reads as the quantity, so this must run after every check change.
    ''' </summary>
    Sub hitung()
        Dim dt As DataTable = dgvSN.DataSource
        Dim j = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i)(0) = True Then j += 1
        Next
        lKet.Text = "Terpilih : " & j & " Filter : " & dt.DefaultView.Count & "/" & dt.Rows.Count
        lKet.Tag = j
    End Sub
    Public dr2 As DataGridViewRow
    ''' <summary>
    ''' Every column the binding creates is made non-sortable.
    ''' </summary>
    Private Sub dgvSN_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvSN.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub FrmPilihSNJual_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Lets the form's key handlers see keys before the grid or search box does.
        KeyPreview = True
    End Sub
    Public Sub tambah()
        With frmTambahJual
            Dim dRl = .DGV.CurrentRow
            Dim id_produk As String = dRl.Cells(0).Value
            Dim nmB As String = dRl.Cells("nama_produk").Value
            Dim hPokok As Long = dRl.Cells("harga_pokok").Value
            Dim hJual As Long
            Dim ilvl As Long = frmTambahJual.cLevel.SelectedIndex
            ' With wholesale on and a level above zero, the price comes from that level's column.
            ' A price of zero or less steps down one level at a time. Once a level's column does
            ' not exist, the normal price is used. Example: level 3 priced 0 and level 2 priced
            ' 45000 gives 45000.
            If frmTambahJual.grosir Then
                If frmTambahJual.cLevel.SelectedIndex > 0 Then
                    Dim hargaX As Double = dRl.Cells("harga_grosir_" & frmTambahJual.cLevel.SelectedIndex).Value
                    While hargaX <= 0 'LOOP GROSIR DOWN
                        ilvl -= 1
                        Try
                            hargaX = dRl.Cells("harga_grosir_" & ilvl).Value
                        Catch ex As Exception
                            hargaX = dRl.Cells("harga_jual").Value
                            Exit While
                        End Try
                    End While
                    Dim xx = CLng(hargaX)
                    hJual = xx
                Else ' ecer
                    hJual = CLng(dRl.Cells("harga_jual").Value)
                End If
            Else
                hJual = CLng(dRl.Cells("harga_jual").Value)

            End If
            Dim qty As Long = 0
            dRl = Nothing

            ' Every checked serial number, filtered or not, is added to dtSNList once none of them
            ' is there already; the first one found shows a warning and stops the add, leaving the
            ' form open.
            For Each r As DataRow In dgvSN.DataSource.rows
                If r(0) = True Then
                    If .dtSNList.Select("sn='" & r("sn") & "'").Count > 0 Then MsgBox(r("sn") & " sudah ada!", MsgBoxStyle.Exclamation, "Duplikasi") : dgvSN.SetBarisX(r("sn"), 1) : Exit Sub
                End If
            Next
            For Each r As DataRow In dgvSN.DataSource.rows
                If r(0) = True Then .dtSNList.Rows.Add(r("sn"), r("id_produk"))
            Next

            qty = lKet.Tag
            ' An add with nothing checked stops here and leaves the form open.
            If qty = 0 Then MsgBox("SN belum dipilih!", MsgBoxStyle.Exclamation, "Kesalahan") : Exit Sub

            Dim dt As DataTable = .dtList
            ' If the product is already on the sale, its line is merged instead of a new one being
            ' added. The quantity grows, and the price is recalculated. At level zero with
            ' wholesale on, CekGrosir prices the new total quantity.
            For i As Integer = 0 To dt.Rows.Count - 1
                If id_produk = dt.Rows(i)("id_produk") Then
                    dt.Rows(i)("qty") = Nomer(qty) + Nomer(dt.Rows(i)("qty"))
                    If frmTambahJual.cLevel.SelectedIndex = 0 And frmTambahJual.grosir Then
                        dt.Rows(i)("harga") = frmTambahJual.CekGrosir(dt.Rows(i)("qty"), dr2)
                    Else
                        dt.Rows(i)("harga") = hJual
                    End If
                    ' Subtotal is (price − discount) × quantity; for example, 50000 with 2000 off
                    ' for 3 units gives 144000.
                    dt.Rows(i)("subtotal") = (Nomer(Nomer(dt.Rows(i)("harga")) - Nomer(dt.Rows(i)("disc_(RP)"))) * Nomer(dt.Rows(i)("qty")))
                    frmTambahJual.listDGV.setBaris(i)
                    ' Skips adding a new line.
                    GoTo lanj
                End If
            Next
            If frmTambahJual.cLevel.SelectedIndex = 0 And frmTambahJual.grosir Then
                hJual = frmTambahJual.CekGrosir(qty, dr2)
            End If
            Dim htot As Long = Nomer(hJual) * qty
            ' A new line takes the next row number, a discount of 0 and the current level index.
            dt.Rows.Add(id_produk, dt.Rows.Count + 1, nmB, hPokok, hJual, qty, 0, htot, frmTambahJual.cLevel.SelectedIndex)
            frmTambahJual.listDGV.setBaris(dt.Rows.Count - 1)
' Both paths refresh the sale totals and the serial filter, then clear the sale form's search box.
lanj:

            frmTambahJual.hitung()
            .FILTERSN()
            .tCari.Text = ""
        End With
        Me.Close()
    End Sub

    Private Sub frmPilihSNJual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter

                tambah()
                e.Handled = True
            Case Keys.Space
                Try
                    ' Space toggles the current row's check, since comparing to False negates it.
                    dgvSN.CurrentRow.Cells(0).Value = dgvSN.CurrentRow.Cells(0).Value = False
                    hitung()
                Catch ex As Exception

                End Try


            Case Keys.F2
                bReset.PerformClick()
            Case Keys.Delete
                bReset.PerformClick()
        End Select
    End Sub

    Private Sub TCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        Try
            ' Shows only serial numbers containing the typed text that belong to the product id
            ' held in Tag.
            dgvSN.Filter("sn like '%" & Replace(tCari.Text, "'", "''") & "%' and id_produk='" & Me.Tag & "'")
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Characters typed while the search box is unfocused are routed into it. Space is swallowed
    ''' because it toggles rows. Escape is ignored. Backspace trims one character, and on empty text
    ''' the error is swallowed by the Catch.
    ''' </summary>
    Private Sub frmPilihSNJual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        'pencarian 
        Try
            If Me.Enabled Then
                Select Case e.KeyChar
                    Case " "
                        e.Handled = True
                        Exit Sub
                End Select
                If Not tCari.Focused Then
                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = ChrW(8) Then
                        tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Microsoft.VisualBasic.Len(tCari.Text) - 1)
                    ElseIf Not e.KeyChar = ControlChars.Cr And Not e.KeyChar = ControlChars.Tab Then
                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            tCari.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            ' Ctrl+A arrives as character 1, which was just appended above, so it is trimmed
            ' before the box is focused and its text selected.
            If Asc(e.KeyChar) = 1 Then
                If Not tCari.Focused Then
                    tCari.Focus()
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Microsoft.VisualBasic.Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True ' ctrl a
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Spaces never enter the search text.
    ''' </summary>
    Private Sub tCari_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tCari.KeyPress
        Select Case e.KeyChar
            Case " "
                e.Handled = True
        End Select
    End Sub

    Private Sub dgvSN_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSN.CellMouseClick
        Try
            ' Clicking any cell of a row toggles that row's check.
            dgvSN.Rows(e.RowIndex).Cells(0).Value = dgvSN.Rows(e.RowIndex).Cells(0).Value = False
            hitung()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        tambah()
    End Sub

    Private Sub BReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        ' Unchecks every row, including filtered-out ones, then clears the search, which
        ' re-filters.
        Dim dt As DataTable = dgvSN.DataSource
        Try
            For Each r As DataRow In dt.Rows
                r(0) = False
            Next
            tCari.Text = ""
        Catch ex As Exception

        End Try
        hitung()
    End Sub

    Private Sub frmPilihSNJual_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And LangsungTutup Then
            bTambah.PerformClick()
        End If
    End Sub

    Private Sub dgvSN_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSN.CellContentClick

    End Sub
End Class
