''' <summary>
''' Lists the rows of tbKategori in a grid and sends add, edit and delete actions either to other
''' forms or straight to the database, querying the table again after each change. Every time the
''' form becomes visible it reloads the grid, marks its menu button as selected and applies the
''' user's access level to the buttons. The context menu and double-click go through the buttons
''' with PerformClick, and a disabled button raises no Click. Closing the form makes an open product
''' form reload its category list.
''' </summary>
Public Class frmKategori

    Sub RefreshAkses()
        ' The two arrays are parallel: index i pairs a control with its permission suffix, so
        ' mEdit at index 2 checks "masterkategori_edit". A new control needs a suffix at the same
        ' position.
        Dim c() As Object = {bTambah, bEdit, mEdit, bHapus, mHapus}
        Dim s() As Object = {"tambah", "edit", "edit", "hapus", "hapus"}
        For i = 0 To c.Length - 1
            c(i).enabled = Leveling.Status("masterkategori_" & s(i))
        Next
    End Sub

    Sub Tampil()
        ' The grid shows a fresh query result, so changes appear only after this runs again.
        dgv.DataSource = db.GetDatatable("select * from tbKategori order by Kategori")
        dgv.Focus()
    End Sub

    ''' <summary>
    ''' This runs on every show, not only the first, so edits made elsewhere and changed access
    ''' rights are picked up whenever the screen comes back.
    ''' </summary>
    Private Sub frmKategori_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Tampil()
            SelectMenu(frmMaster.bKategori)
            RefreshAkses()
        End If
    End Sub

    Private Sub BTambah_Click(sender As System.Object, e As System.EventArgs) Handles bTambah.Click
        ShowForm(frmTambahKategori, Me, True)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles bEdit.Click
        Try
            ' The row goes to the edit form before that form is shown. Any error, such as no
            ' current row in an empty grid, is swallowed, and nothing opens.
            frmEditKategori.edit(dgv.CurrentRow)
            ShowForm(frmEditKategori, Me, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_DoubleClick(sender As Object, e As System.EventArgs) Handles dgv.DoubleClick

    End Sub

    Private Sub BRefresh_Click(sender As System.Object, e As System.EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    Sub hitung()
        ' Shows visible rows over rows in the bound table. A search that leaves 3 of 10 shows
        ' "Total Kategori = 3/10".
        lInfo.Text = "Total Kategori = " & dgv.Rows.Count & "/" & dgv.DataSource.rows.count
    End Sub

    Private Sub BHapus_Click(sender As System.Object, e As System.EventArgs) Handles bHapus.Click
        Try
            With dgv
                Dim r = .CurrentRow
                ' After the reload, the row above the deleted one is selected. Deleting the first
                ' row passes -1.
                Dim i = r.Index - 1
                If MsgBox("Hapus " & r.Cells("Kategori").Value & " ?", vbQuestion + vbYesNo, "Hapus Kategori") = vbNo Then Exit Sub
                ' The first column's value is the key for both the usage check and the delete.
                Dim id As String = r.Cells(0).Value
                ' The delete is refused while tbproduk still refers to this category.
                If db.CheckID("tbproduk", "kategori", id, "kategori", "", "") Then
                    MsgBox(id & " tidak bisa dihapus karena digunakan dalam produk!", vbExclamation, "Hapus Kategori")
                    Exit Sub
                End If
                ' Backslashes and single quotes are doubled before they go into the SQL literal,
                ' so O'Neil becomes O''Neil.
                db.Delete("tbKategori", "Kategori='" & Replace(Replace(id, "\", "\\"), "'", "''") & "'")
                Tampil()
                .setBaris(i)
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
        dgv.Filter("kategori like '%" & Replace(sender.text, "'", "''") & "%'")
    End Sub

    Private Sub dgv_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgv.RowStateChanged
        hitung()
    End Sub

    Private Sub dgv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress

    End Sub

    Private Sub MEdit_Click(sender As System.Object, e As System.EventArgs) Handles mEdit.Click
        bEdit.PerformClick()
    End Sub

    Private Sub MHapus_Click(sender As System.Object, e As System.EventArgs) Handles mHapus.Click
        bHapus.PerformClick()
    End Sub

    Private Sub dgv_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        bEdit.PerformClick()
    End Sub

    Private Sub dgv_CellContextMenuStripChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContextMenuStripChanged

    End Sub

    Private Sub dgv_CellContextMenuStripNeeded(sender As Object, e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgv.CellContextMenuStripNeeded
        Try
            ' The right-clicked row is selected first, so Edit and Hapus act on it. If selecting
            ' fails, no menu is assigned.
            sender.setBaris(e.RowIndex)
            e.ContextMenuStrip = menuKategori
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BEkspor_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub frmKategori_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' At most one product form is refreshed. When both are visible, the add form wins.
        If frmTambahProduk.Visible = True Then
            frmTambahProduk.refreshkategori()
        ElseIf frmEditProduk.Visible = True Then
            frmEditProduk.refreshkategori()
        End If
    End Sub
End Class
