Imports System.Windows.Forms

''' <summary>
''' Two linked grids: products on the left, and on the right every denomination of every product
''' loaded at once and then narrowed in memory to the selected product.
''' </summary>
Public Class frmPulsaMulti
    ''' <summary>
    ''' Reloads both grids from the database. It moves to row 0 before RefreshJenis and
    ''' FilterNominal because both read dgvPulsa.CurrentRow.
    ''' </summary>
    Public Sub Tampil()
        With dgvPulsa
            .DataSource = db.GetDatatable("select * from tbpulsa order by nama_pulsa")
            .Columns(0).Visible = False
        End With
        With dgvNominal
            ' Columns 0 and 1 are hidden here and read by position in bHapusNominal_Click as the
            ' denomination id and its product id.
            .DataSource = db.GetDatatable("select * from tbnominal order by jenis,modal_min")
            .Columns(0).Visible = False
            .Columns(1).Visible = False
        End With
        If dgvPulsa.RowCount > 0 Then
            dgvPulsa.setBaris(0)
        End If
        RefreshJenis()
        FilterNominal()
    End Sub

    ''' <summary>
    ''' While True, FilterNominal does nothing, so rebinding cJenis (which raises
    ''' SelectedIndexChanged) cannot filter against a half-built list.
    ''' </summary>
    Dim pending As Boolean
    Dim dtJenis As DataTable
    Public Sub RefreshJenis()
        Try
            pending = True
            ' The first SELECT names the columns, so the first column is called SEMUA and holds
            ' the jenis values. A product with types A and B gives the list SEMUA, A, B. With no
            ' current product this throws and the error is swallowed.
            dtJenis = db.GetDatatable("select 'SEMUA','id_pulsa' union select distinct(jenis) ,id_pulsa from tbnominal WHERE id_pulsa=" & dgvPulsa.CurrentRow.Cells("id_pulsa").Value)
            cJenis.DataSource = dtJenis
            cJenis.DisplayMember = "SEMUA"
            pending = False
        Catch ex As Exception
            pending = False

        End Try
    End Sub
    ''' <summary>
    ''' Runs each time the form becomes visible, so the grids and total are reloaded every time the
    ''' screen is opened.
    ''' </summary>
    Private Sub frmPulsaMulti_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible = True Then
            SelectMenu(frmMaster.mnPulsa)
            Tampil()
        End If
    End Sub

    ''' <summary>
    ''' Builds a row filter from the current product, the search text (single quotes doubled so the
    ''' expression stays valid) and the chosen type. For example, product 3, text "10" and type
    ''' Reguler give id_pulsa=3 and nominal like '%10%' and jenis='Reguler'. The trailing space
    ''' after the LIKE clause separates it from the jenis clause.
    ''' </summary>
    Public Sub FilterNominal()
        Try
            If pending Then Exit Sub
            Dim filter As String = "id_pulsa=" & dgvPulsa.CurrentRow.Cells("id_pulsa").Value &
                                  " and nominal like '%" & tCariNominal.Text.Replace("'", "''") & "%' "
            If cJenis.Text <> "SEMUA" Then filter &= "and jenis='" & cJenis.Text.Replace("'", "''") & "'"
            dgvNominal.Filter(filter)
        Catch ex As Exception
            ' Any failure, such as no current product, falls back to the filter id_pulsa=-1, so
            ' rows from the previous selection are not left on screen.
            dgvNominal.Filter("id_pulsa=-1")
        End Try
    End Sub

    Private Sub Panel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint

    End Sub

    Private Sub tCariNominal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCariNominal.TextChanged
        FilterNominal()
    End Sub

    Private Sub cJenis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cJenis.SelectedIndexChanged
        FilterNominal()
    End Sub

    Private Sub tCariPulsa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCariPulsa.TextChanged
        Try
            ' Narrowing the product list can change the current row, so the denominations are
            ' filtered again for it.
            dgvPulsa.Filter("nama_pulsa LIKE '%" & tCariPulsa.Text.Replace("'", "''") & "%'")
            FilterNominal()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvPulsa_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPulsa.CellContentClick

    End Sub

    Private Sub dgvPulsa_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPulsa.CellDoubleClick
        bEditPulsa.PerformClick()
    End Sub

    ''' <summary>
    ''' Delete and Enter are sent to the Hapus and Edit buttons. Setting Handled keeps Enter from
    ''' also doing the grid's own row move.
    ''' </summary>
    Private Sub dgvPulsa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPulsa.KeyDown
        If e.KeyCode = Keys.Delete Then
            bHapus.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            bEditPulsa.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total on every row state change, summing saldo over the bound DataTable with
    ''' no filter condition.
    ''' </summary>
    Private Sub dgvPulsa_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvPulsa.RowStateChanged
        Dim d As DataTable = dgvPulsa.DataSource
        lTotal.Text = "Total Saldo : " & NoRp(d.Compute("sum(saldo)", ""))
    End Sub

    Private Sub bTambahPulsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambahPulsa.Click
        Try
            ShowForm(frmTambahPulsa, frmMain, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A new product may have different types, so the type list is rebuilt before the denominations
    ''' are filtered.
    ''' </summary>
    Private Sub dgvPulsa_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPulsa.SelectionChanged
        Try
            RefreshJenis()
            FilterNominal()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bEditPulsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEditPulsa.Click
        Try
            ' The dialog is filled from the selected row before it is shown.
            frmEditPulsa.edit(dgvPulsa.CurrentRow)
            ShowForm(frmEditPulsa, Me, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapus.Click
        Try
            With dgvPulsa
                Dim z As Integer
                With .CurrentRow
                    ' Remembers the row above the deleted one, because Tampil rebinds the grid and
                    ' resets the selection. For example, deleting row 4 then selects row 3.
                    z = .Index - 1
                    If MsgBox("Hapus " & .Cells("nama_pulsa").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Pulsa") = MsgBoxResult.No Then Exit Sub
                    Dim id As String = .Cells(0).Value
                    db.Delete("tbpulsa", "id_pulsa='" & id & "'")
                    ' The product's denominations are deleted along with it, so none are left
                    ' without a product.
                    db.Delete("tbnominal", "id_pulsa='" & id & "'")
                    Tampil()
                End With
                .setBaris(z)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bTambahNominal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambahNominal.Click
        With dgvPulsa
            If .RowCount = 0 Then
                MsgBox("Harap pilih pulsa terlebih dahulu", MsgBoxStyle.Exclamation, "Peringatan")
                Exit Sub
            End If
            ' The dialog receives the product name as tNama.Text and the product id as tNama.Tag.
            frmTambahNominal.tNama.Text = .CurrentRow.Cells("nama_pulsa").Value
            frmTambahNominal.tNama.Tag = .CurrentRow.Cells("id_pulsa").Value
            ShowForm(frmTambahNominal, frmMain, True)
        End With

    End Sub

    Private Sub bEditNominal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEditNominal.Click
        Try
            With dgvPulsa
                If .RowCount = 0 Then
                    MsgBox("Harap pilih pulsa terlebih dahulu", MsgBoxStyle.Exclamation, "Peringatan")
                    Exit Sub
                End If
                frmEditNominal.tNama.Text = .CurrentRow.Cells("nama_pulsa").Value
                frmEditNominal.tNama.Tag = .CurrentRow.Cells("id_pulsa").Value
                ' Edits whichever denomination row is current, which is not checked against the
                ' visible filter.
                frmEditNominal.edit(dgvNominal.CurrentRow)
                ShowForm(frmEditNominal, frmMain, True)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvNominal_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNominal.CellContentClick

    End Sub

    Private Sub dgvNominal_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvNominal.KeyDown
        If e.KeyCode = Keys.Delete Then
            bHapusNominal.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            bEditNominal.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub bHapusNominal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapusNominal.Click
        Try
            With dgvNominal
                Dim z As Integer
                With .CurrentRow
                    z = .Index - 1
                    If MsgBox("Hapus " & .Cells("nominal").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Hapus Nominal") = MsgBoxResult.No Then Exit Sub
                    Dim id As String = .Cells(0).Value
                    Dim id_pulsa As String = .Cells(1).Value
                    ' Tampil moves the product grid back to row 0, so SetBarisX selects the owning
                    ' product again before filtering. Then the row above the deleted denomination
                    ' is selected.
                    db.Delete("tbnominal", "id_nominal='" & id & "'")
                    Tampil()
                    dgvPulsa.SetBarisX(id_pulsa)
                    FilterNominal()
                End With
                .setBaris(z)
            End With
        Catch ex As Exception

        End Try
    End Sub
End Class
