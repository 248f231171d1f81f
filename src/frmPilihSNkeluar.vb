''' <summary>
''' Lets the clerk tick serials of one product and push them onto frmTambahKeluar's transaction
''' lists; the tick state lives in the first column of the grid's DataTable.
''' </summary>
Public Class frmPilihSNkeluar

    ''' <summary>
    ''' When True, showing the form clicks bTambah at once, so the ticked serials are added without
    ''' the clerk pressing anything.
    ''' </summary>
    Public LangsungTutup As Boolean = False

    ''' <summary>
    ''' Counts ticked rows across the whole table, not just the filtered view, and keeps the count
    ''' in lKet.Tag for tambah to read; with 3 ticked and a filter showing 5 of 20 rows the label
    ''' reads "Terpilih : 3 Filter : 5/20".
    ''' </summary>
    Public Sub hitung()
        Dim dt As DataTable = dgvSN.DataSource
        Dim jml As Integer = 0
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i)(0) = True Then
                jml += 1
            End If
        Next

        With lKet
            .Text = "Terpilih : " & jml & " Filter : " & dt.DefaultView.Count & "/" & dt.Rows.Count
            .Tag = jml
        End With
    End Sub

    Private Sub dgvSN_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvSN.ColumnAdded
        ' Disabling sorting on every column means clicking a header never reorders the rows.
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub FrmPilihSNkeluar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' grid or box does, which type-to-search and the shortcut keys rely on.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Takes the product from frmTambahKeluar's current row, appends each ticked serial to dtSNList
    ''' once none of them is already there, then adds to or updates that product's line in dtList.
    ''' </summary>
    Public Sub tambah()
        With frmTambahKeluar
            Dim dtVal As DataGridViewRow = .DGV.CurrentRow
            Dim id As String = dtVal.Cells(0).Value
            Dim nama As String = dtVal.Cells("nama_produk").Value
            Dim hpokok As Long = dtVal.Cells("harga_pokok").Value
            Dim hjual As Long = dtVal.Cells("harga_jual").Value

            Dim gt As Long = 0
            dtVal = Nothing

            'Cek SN apa sudah ada
            Dim r As DataRow
            ' Walks the full table, so ticked serials hidden by the search filter are still added.
            For Each r In dgvSN.DataSource.rows
                If r(0) = True Then
                    ' On a serial already in dtSNList, the row is highlighted and the method stops
                    ' before any quantity changes.
                    If .dtSNList.Select("sn='" & r!sn & "'").Count > 0 Then
                        MsgBox(r!sn & " sudah ada!", MsgBoxStyle.Exclamation, "Duplikasi")
                        dgvSN.SetBarisX(r!sn, 1)
                        Exit Sub
                    End If
                End If
            Next

            For Each r In dgvSN.DataSource.rows
                If r(0) = True Then
                    .dtSNList.Rows.Add(r!sn, r!id_produk)
                End If
            Next

            ' This count is only current if hitung ran after the last tick change.
            Dim jml As Long = Me.lKet.Tag
            If jml = 0 Then
                MsgBox("SN belum dipilih!", MsgBoxStyle.Exclamation, "Kesalahan")
                Exit Sub
            End If

            ' For example, hjual 1,500,000 with 2 serials gives 3,000,000, used only when a new
            ' line is created.
            Dim gtot As Long = Nomer(hjual) * jml

            With .dtList
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    ' An existing line for the product gets more qty and a recomputed subtotal:
                    ' harga 1,000,000, disc 50,000, qty 1 plus 2 gives 950,000 × 3 = 2,850,000.
                    If id = .Rows(i)("id_produk") Then
                        .Rows(i)("qty") = Nomer(jml) + Nomer(.Rows(i)("qty"))
                        .Rows(i)("subtotal") = (Nomer(Nomer(.Rows(i)("harga")) - Nomer(.Rows(i)("disc_(RP)"))) * Nomer(.Rows(i)("qty")))

                        frmTambahKeluar.listDGV.setBaris(i)
                        GoTo selesai
                    End If
                Next

                ' The second value numbers the new line as one past the current count.
                .Rows.Add(id, .Rows.Count + 1, nama, hpokok, hjual, jml, 0, gtot)
                frmTambahKeluar.listDGV.setBaris(.Rows.Count - 1)

selesai:
            End With

            ' The parent recalculates, refilters and clears its search before this form closes.
            .hitung()
            .FILTERSN()
            .tCari.Text = ""

            Me.Close()
        End With
    End Sub

    Private Sub frmPilihSNkeluar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tambah()

                e.Handled = True
            Case Keys.Space
                Try
                    ' Assigning the result of comparing with False flips the tick; with no current
                    ' row the error is swallowed.
                    Me.dgvSN.CurrentRow.Cells(0).Value = Me.dgvSN.CurrentRow.Cells(0).Value = False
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
            ' Shows only serials containing the typed text and belonging to the product id in
            ' Me.Tag; an error from the expression leaves the previous filter.
            dgvSN.Filter("sn like '%" & Replace(tCari.Text, "'", "''") & "%'" & " and id_produk='" & Me.Tag & "'")
            hitung()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPilihSNkeluar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Me.Enabled Then
                ' Space is swallowed here because KeyDown already uses it to toggle the tick.
                If e.KeyChar = " " Then
                    e.Handled = True
                    Exit Sub
                End If

                With tCari
                    ' Keys typed while the grid has focus are copied into tCari: Escape is
                    ' ignored, Backspace drops the last character, and anything else is appended
                    ' or replaces the selection.
                    If Not .Focused Then
                        Select Case Asc(e.KeyChar)
                            Case 27
                                Exit Sub
                            Case 8
                                .Text = Microsoft.VisualBasic.Left(.Text, Len(.Text) - 1)
                            Case Else
                                If e.KeyChar <> ChrW(Keys.Enter) And e.KeyChar <> ChrW(Keys.Tab) Then

                                    'Append input
                                    If .SelectionLength = 0 Then
                                        .AppendText(e.KeyChar)
                                    Else
                                        .SelectedText = e.KeyChar
                                    End If

                                End If
                        End Select
                    End If
                End With
            End If

            ' Ctrl+A arrives as character 1, which the block above has just appended, so it is
            ' trimmed off before selecting the search text.
            If Asc(e.KeyChar) = 1 Then 'Ctrl+A
                If Not tCari.Focused Then
                    tCari.Focus()
                    tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    tCari.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tCari_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tCari.KeyPress
        If e.KeyChar = " " Then
            e.Handled = True
        End If
    End Sub

    Private Sub dgvSN_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSN.CellMouseClick
        Try
            ' A click on a header has row index -1, so it throws and is ignored.
            dgvSN.Rows(e.RowIndex).Cells(0).Value = dgvSN.Rows(e.RowIndex).Cells(0).Value = False
            hitung()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        tambah()
    End Sub

    Private Sub BReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        ' Clearing tCari also refilters through TextChanged before the recount.
        Dim dt As DataTable = dgvSN.DataSource
        Try
            Dim r As DataRow
            For Each r In dt.Rows
                r(0) = False
            Next

            tCari.Text = ""
        Catch ex As Exception
        End Try

        hitung()
    End Sub

    Private Sub frmPilihSNkeluar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And Me.LangsungTutup Then
            Me.bTambah.PerformClick()
        End If
    End Sub
End Class
