''' <summary>
''' Grid rows are loaded from tbsupplier, and every edit or delete path goes through bEdit and
''' bHapus, so the access rights set in RefreshAkses also govern the context menu and double-click.
''' </summary>
Public Class frmSupplier
    Private Sub FrmSupplier_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form receives key events before the focused control does.
        Me.KeyPreview = True
    End Sub
    Sub Tampil()
        ' The table is queried again on every call, so rows added, edited or deleted elsewhere
        ' show up after a refresh.
        dgv.DataSource = db.GetDatatable("select * from tbsupplier order by nama_supplier")
        dgv.Focus()
    End Sub

    Private Sub frmSupplier_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' This runs each time the form becomes visible, not only on first load, so data and rights
        ' are current whenever the screen is shown again; hiding the form does nothing.
        If Visible Then Tampil() : SelectMenu(frmMaster.mnSupplier) : RefreshAkses()
    End Sub
    Sub RefreshAkses()
        ' arr and akses are parallel arrays: the control at index i gets the right
        ' "mastersupplier_" & akses(i), e.g. index 2, mEdit, checks "mastersupplier_edit", the
        ' same right as bEdit.
        Dim arr() As Object = {bTambah, bEdit, mEdit, bHapus, mHapus}, _
         akses() As Object = {"tambah", "edit", "edit", "hapus", "hapus"}
        For i As Integer = 0 To arr.Length - 1
            arr(i).enabled = Leveling.Status("mastersupplier_" & akses(i))
        Next
    End Sub
    Private Sub BTambah_Click(sender As System.Object, e As System.EventArgs) Handles bTambah.Click
        ShowForm(frmTambahSupplier, Me, True)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles bEdit.Click
        Try
            ' The row is handed over before the form is shown; if either call throws, the
            ' exception is swallowed and the click simply ends.
            frmEditSupplier.edit(dgv.CurrentRow)
            ShowForm(frmEditSupplier, Me, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgv_DoubleClick(sender As Object, e As System.EventArgs) Handles dgv.DoubleClick
    End Sub

    Private Sub BRefresh_Click(sender As System.Object, e As System.EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    Sub hitung()
        ' Shows visible grid rows against all rows in the bound source, e.g. a filter leaving 3 of
        ' 10 suppliers gives "3/10".
        lInfo.Text = "Total Supplier = " & dgv.Rows.Count & "/" & dgv.DataSource.rows.count
    End Sub

    Private Sub BHapus_Click(sender As System.Object, e As System.EventArgs) Handles bHapus.Click
        Try
            With dgv
                ' index is the row above the deleted one, so deleting row 5 leads to setBaris(4)
                ' after the reload; deleting row 0 gives -1.
                Dim row = .CurrentRow, index As Integer = row.Index - 1
                If MsgBox("Hapus " & row.Cells("nama_supplier").value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Hapus Supplier") = MsgBoxResult.No Then Exit Sub
                ' The first cell is used as the key, and single quotes are doubled so a value like
                ' O'Neil stays inside the quoted literal.
                db.Delete("tbsupplier", "id_supplier='" & Replace(Convert.ToString(row.Cells(0).value), "'", "''") & "'")
                Tampil()
                row = Nothing : .setBaris(index)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LInfo_Click(sender As System.Object, e As System.EventArgs) Handles lInfo.Click
    End Sub

    Private Sub Dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
    End Sub

    Private Sub dgv_RowPostPaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
    End Sub

    Private Sub TCari_TextChanged(sender As System.Object, e As System.EventArgs) Handles tCari.TextChanged
        ' The typed text is wrapped in % on both sides, so "cell" matches anywhere in the name;
        ' empty text gives '%%', which matches every row.
        dgv.Filter("nama_supplier like '%" & Replace(sender.text, "'", "''") & "%'")
    End Sub

    Private Sub dgv_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged
        ' Row state changes follow filtering and reloads, so the count label stays current without
        ' explicit calls.
        hitung()
    End Sub

    Private Sub dgv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
    End Sub

    Private Sub MEdit_Click(sender As System.Object, e As System.EventArgs) Handles mEdit.Click
        ' Button.PerformClick does nothing while the button is disabled, so the menu item obeys
        ' the same access right.
        bEdit.PerformClick()
    End Sub

    Private Sub MHapus_Click(sender As System.Object, e As System.EventArgs) Handles mHapus.Click
        bHapus.PerformClick()
    End Sub

    Private Sub dgv_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        bEdit.PerformClick()
    End Sub

    Private Sub dgv_CellContextMenuStripChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContextMenuStripChanged
    End Sub

    Private Sub dgv_CellContextMenuStripNeeded(sender As Object, e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgv.CellContextMenuStripNeeded
        Try
            ' The clicked row is selected first so the menu's Edit and Hapus act on it.
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menuSupplier
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BEkspor_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub frmSupplier_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only one product form is refreshed; the add form is checked first.
        If frmTambahProduk.Visible Then
            frmTambahProduk.refreshsupplier()
        ElseIf frmEditProduk.Visible Then
            frmEditProduk.refreshsupplier()
        End If
    End Sub
End Class
