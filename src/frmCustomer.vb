''' <summary>
''' Shows the customers from tbCustomer in a grid sorted by name, narrows the rows by name as the
''' search box changes, and hands adding, editing and deleting to other forms or the db helper. Each
''' time the form becomes visible it reloads the data, marks its entry in the master menu and
''' re-applies the access rules for each action. The context menu items and a cell double-click only
''' call PerformClick on the buttons, so the button handlers are the single path for edit and
''' delete. The count label is refreshed on every grid row state change.
''' </summary>
Public Class frmCustomer
    ''' <summary>
    ''' obj and key are parallel arrays, so bEdit and mEdit both read "mastercustomer_edit"; the
    ''' Enabled flag is set late-bound because obj is typed Object.
    ''' </summary>
    Public Sub RefreshAkses()
        Dim obj() As Object = {bTambah, bEdit, mEdit, bHapus, mHapus}
        Dim key() As Object = {"tambah", "edit", "edit", "hapus", "hapus"}
        Dim i As Integer
        For i = 0 To obj.Length - 1
            obj(i).enabled = Leveling.Status("mastercustomer_" & key(i))
        Next
    End Sub
    Public Sub Tampil()
        dgv.DataSource = db.GetDatatable("select * from tbCustomer order by nama_Customer")
        dgv.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every show, not just the first, so data and access rights are read again each time.
    ''' </summary>
    Private Sub frmCustomer_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Call Tampil()
            Call SelectMenu(frmMaster.mnCustomer)
            Call RefreshAkses()
        End If
    End Sub

    Private Sub BTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambah.Click
        ShowForm(frmTambahCustomer, Me, True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEdit.Click
        Try
            ' edit is given the current row before the form opens; with no current row the
            ' exception is swallowed and nothing opens.
            frmEditCustomer.edit(dgv.CurrentRow)
            ShowForm(frmEditCustomer, Me, True)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick

    End Sub

    Private Sub BRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub
    Public Sub hitung()
        ' With 3 rows shown out of 10 in the bound source, the label reads "Total Customer =
        ' 3/10".
        lInfo.Text = "Total Customer = " & dgv.Rows.Count & "/" & dgv.DataSource.rows.count
    End Sub

    Private Sub BHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapus.Click
        Try
            With dgv
                Dim index As Integer
                Dim row As DataGridViewRow = .CurrentRow
                ' The index is one above the deleted row, so the selection lands on the row before
                ' it after reloading; deleting the first row passes -1 to setBaris.
                index = row.Index - 1
                If MsgBox("Hapus " & row.Cells("nama_Customer").Value & " ?", 36, "Hapus Customer") = vbNo Then Exit Sub
                ' The row is matched on its first cell, escaped and quoted; appending "" turns a
                ' null cell into an empty string.
                db.Delete("tbCustomer", "id_Customer='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(row.Cells(0).Value & "") & "'")
                Tampil()
                row = Nothing
                .setBaris(index)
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
        ' Doubling single quotes keeps the filter expression valid, e.g. O'Neil becomes O''Neil.
        dgv.Filter("nama_Customer like '%" & Replace(sender.text, "'", "''") & "%'")
    End Sub

    Private Sub dgv_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged
        Call hitung()
    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress

    End Sub

    Private Sub MEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mEdit.Click
        bEdit.PerformClick()
    End Sub

    Private Sub MHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mHapus.Click
        bHapus.PerformClick()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        bEdit.PerformClick()
    End Sub

    Private Sub dgv_CellContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContextMenuStripChanged

    End Sub

    Private Sub dgv_CellContextMenuStripNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgv.CellContextMenuStripNeeded
        Try
            ' The clicked row is selected first so Edit and Hapus act on it; if this throws, no
            ' menu is attached.
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menuCustomer
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BEkspor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


End Class
