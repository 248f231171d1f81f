Imports MySql.Data.MySqlClient
''' <summary>
''' Lists suppliers from tbVendor in a grid, filters it by the search box, and routes add, edit and
''' delete either to other forms or to the database, enabling each action according to the user's
''' access rights. Each time the form becomes visible it reloads the grid, marks its entry in the
''' master menu and reapplies the rights. Delete refuses a supplier that tbproduk still uses, then
''' reloads the grid and reselects a nearby row. Closing the form refreshes the supplier list on
''' whichever product form is open.
''' </summary>
Public Class frmVendor

    ''' <summary>
    ''' Pairs controls and right suffixes by position, so both arrays must keep the same length and
    ''' order; for example, index 1 enables bEdit from "mastervendor_edit", and each menu item
    ''' shares its button's right.
    ''' </summary>
    Sub RefreshAkses()
        Dim obj() As Object = {bTambah, bEdit, mEdit, bHapus, mHapus}
        Dim akses() As Object = {"tambah", "edit", "edit", "hapus", "hapus"}
        For index As Integer = 0 To obj.Length - 1
            obj(index).enabled = Leveling.Status("mastervendor_" & akses(index))
        Next
    End Sub

    Sub Tampil()
        dgv.DataSource = db.GetDatatable("select * from tbVendor order by Vendor")
        dgv.Focus()
    End Sub

    Private Sub frmVendor_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Tampil()
            SelectMenu(frmMaster.bVendor)
            RefreshAkses()
        End If
    End Sub

    Private Sub BTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambah.Click
        ShowForm(frmTambahVendor, Me, True)
    End Sub

    ''' <summary>
    ''' Loads the current row into the edit form before showing it; any exception is swallowed, so
    ''' the edit form simply does not open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEdit.Click
        Try
            frmEditVendor.edit(dgv.CurrentRow)
            ShowForm(frmEditVendor, Me, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick

    End Sub

    Private Sub BRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    ''' <summary>
    ''' Shows grid rows over data source rows, for example 3/10 when the grid shows three of ten
    ''' table rows.
    ''' </summary>
    Sub hitung()
        lInfo.Text = "Total Vendor = " & dgv.Rows.Count & "/" & dgv.DataSource.rows.count
    End Sub

    Private Sub BHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapus.Click
        Try
            With dgv
                ' This is the row above the one being deleted, used to reselect after the reload;
                ' deleting the first row gives -1.
                Dim idx = .CurrentRow.Index - 1
                With .CurrentRow
                    If MsgBox("Hapus " & .Cells("Vendor").Value & " ?" _
                              , MsgBoxStyle.YesNo _
                              + MsgBoxStyle.Question, "Hapus Vendor") = MsgBoxResult.No Then Exit Sub
                    ' The first column is the key used for the product check and the delete, while
                    ' the prompt shows the Vendor column.
                    Dim N As String = .Cells(0).Value
                    ' Stops the delete while any product references this supplier.
                    If db.CheckID("tbproduk", "Vendor", N, "Vendor", "", "") Then
                        MsgBox(N + " tidak bisa dihapus karena digunakan dalam produk!", MsgBoxStyle.Exclamation, "Hapus Vendor")
                        Exit Sub
                    End If
                    ' Escaping keeps quotes in a name from breaking the concatenated WHERE clause.
                    db.Delete("tbVendor", "Vendor='" & MySqlHelper.EscapeString(N) & "'")
                    Tampil()
                End With
                ' Tampil rebinds the grid and loses the selection, so the selection is restored
                ' next to the deleted row.
                .setBaris(idx)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lInfo.Click

    End Sub

    Private Sub Dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint

    End Sub

    Private Sub TCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCari.TextChanged
        ' Runs on every keystroke and puts the raw text inside the LIKE pattern.
        dgv.Filter("vendor like '%" & Replace(sender.text, "'", "''") & "%'")
    End Sub

    ''' <summary>
    ''' Fires as rows are rebound, filtered or selected, so the count label follows each change.
    ''' </summary>
    Private Sub dgv_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged
        hitung()
    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dgv.KeyPress

    End Sub

    Private Sub MEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mEdit.Click
        bEdit.PerformClick()
    End Sub

    Private Sub MHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mHapus.Click
        bHapus.PerformClick()
    End Sub

    ''' <summary>
    ''' PerformClick does nothing on a disabled button, so double-click and the menu items obey the
    ''' same access rights as the buttons.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        bEdit.PerformClick()
    End Sub

    Private Sub dgv_CellContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContextMenuStripChanged

    End Sub

    ''' <summary>
    ''' Selects the right-clicked row so Edit and Delete act on it; if the selection fails, no menu
    ''' is attached.
    ''' </summary>
    Private Sub dgv_CellContextMenuStripNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgv.CellContextMenuStripNeeded
        Try
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menuVendor
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BEkspor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' If the add-product form is open it is refreshed, otherwise the edit-product form, so new or
    ''' renamed suppliers appear there.
    ''' </summary>
    Private Sub frmVendor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmTambahProduk.Visible Then
            frmTambahProduk.refreshVendor()
        ElseIf frmEditProduk.Visible Then
            frmEditProduk.refreshvendor()
        End If
    End Sub
End Class
