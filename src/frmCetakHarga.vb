Public Class frmCetakHarga
    Private WithEvents Preview As clsPreview

    ''' <summary>
    ''' Loads every product into the grid, then empties the search box so FilterData applies the
    ''' empty-search filter and the grid starts hidden.
    ''' </summary>
    Sub tampil()
        With dgv
            .DataSource = db.GetDatatable("select kode_produk, nama_produk,harga_jual,stok from tbproduk")
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End With
        tCari.Text = ""
        FilterData()
    End Sub
    ''' <summary>
    ''' Needs a current grid row; name and selling price are joined with a bar, so a product named
    ''' "X" priced 150000 is sent as "X|150000".
    ''' </summary>
    Public Sub pilih()
        If dgv.CurrentRow Is Nothing Then Exit Sub
        If Not IsNothing(Preview) Then
            Preview.Dispose()
        End If
        Preview = mdlCetak.CetakHarga("Cetak Harga", dgv.CurrentRow.Cells("nama_produk").Value & "|" & dgv.CurrentRow.Cells("harga_jual").Value, "", True)
        pPreview.Controls.Add(Preview)
        With Preview
            .Dock = DockStyle.Fill
        End With
        ' Clearing the search refilters the grid to no rows and hides it, leaving the label
        ' preview uncovered.
        tCari.Text = ""
    End Sub
    Private Sub frmCetakHarga_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not Me.Enabled Then Exit Sub
        Dim KataKunci As String
        Dim jumlah As Integer

        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    KataKunci = tCari.Text
                    ' When the current row's code equals the typed text, ignoring case, and more
                    ' than one listed row has that code, the code jumps to exit_enter and skips pilih so the
                    ' user picks from the list.
                    jumlah = 0
                    For Each r As DataGridViewRow In dgv.Rows
                        If UCase(r.Cells("kode_produk").Value) = UCase(KataKunci) Then jumlah += 1
                    Next
                    If jumlah > 1 Then
                        If UCase(dgv.CurrentRow.Cells("kode_produk").Value) = UCase(KataKunci) Then
                            MsgBox("Terdapat " & jumlah & " produk dengan kode barang ini. Silahkan pilih yang sesuai!", MsgBoxStyle.Exclamation, "Duplikasi Kode Barang")
                            KataKunci = dgv.CurrentRow.Cells("kode_produk").Value
                            ' Changing the text refilters through TextChanged, so the exact-code
                            ' filter and making the grid visible must come after this line or they
                            ' would be overwritten.
                            tCari.Text &= Chr(160)
                            dgv.Filter("kode_produk='" & Replace(KataKunci, "'", "''") & "'")
                            dgv.Visible = True
                            GoTo exit_enter
                        End If
                    End If
                    pilih()
exit_enter:
                    e.Handled = True
                Case Keys.Down
                    ' Up and Down only move the grid's row while it is shown; Handled stops
                    ' further processing of the key.
                    If Not dgv.Visible OrElse Not (tCari.Focused OrElse dgv.Focused) Then Exit Select
                    With dgv
                        .Focus()
                        .setBaris(.CurrentRow.Index + 1)
                        e.Handled = True
                    End With
                Case Keys.Up
                    If Not dgv.Visible OrElse Not (tCari.Focused OrElse dgv.Focused) Then Exit Select
                    With dgv
                        .Focus()
                        .setBaris(.CurrentRow.Index - 1)
                        e.Handled = True
                    End With
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCetakHarga_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Try
            If Me.Enabled Then
                ' Because KeyPreview is on, keys typed while focus is elsewhere, such as in the
                ' grid, still extend the search text; Escape is ignored, and Backspace drops the
                ' last character.
                If Not tCari.Focused Then
                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = ChrW(Keys.Back) Then
                        tCari.Text = Microsoft.VisualBasic.Left(tCari.Text, Len(tCari.Text) - 1)
                    ElseIf e.KeyChar <> ChrW(Keys.Return) And e.KeyChar <> ChrW(Keys.Tab) Then
                        If tCari.SelectionLength = 0 Then
                            tCari.AppendText(e.KeyChar)
                        Else
                            ' Only the selected text is replaced, so with "abab" and the
                            ' first "ab" selected, typing "x" gives "xab".
                            tCari.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            ' Character 1 is Ctrl+A; the branch above has already appended it to tCari, so it is
            ' trimmed off before selecting all.
            If Asc(e.KeyChar) = 1 Then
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

    Private Sub frmCetakHarga_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub frmCetakHarga_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Form-level key handlers depend on seeing keys before the focused control does.
        Me.KeyPreview = True
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
    Sub FilterData()
        Dim Filter As String
        Try
            If tCari.Text = "" Then
                ' An empty search matches only a name equal to a lone Chr(160), so normally no
                ' rows show.
                Filter = "nama_produk ='" & Chr(160) & "'"
            Else
                ' Substring match on name or code, e.g. "sam" becomes nama_produk like '%sam%' or
                ' kode_produk like '%sam%'.
                Filter = "nama_produk like '%" & Replace(tCari.Text, "'", "''") & "%' or kode_produk like '%" & Replace(tCari.Text, "'", "''") & "%'"
            End If
            dgv.Filter(Filter)
            If dgv.Rows.Count = 0 Then
                dgv.Visible = False
            Else
                dgv.Visible = True
                ' The grid sits over the preview panel, so it is raised to the front whenever it
                ' has rows.
                dgv.BringToFront()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub tCari_TextChanged(sender As Object, e As EventArgs) Handles tCari.TextChanged
        FilterData()

    End Sub


    Private Sub frmCetakHarga_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            SelectMenu(frmAlat.Button1)
            ' Reloading on each showing picks up price and stock changes made elsewhere.
            tampil()
        End If
    End Sub

    Private Sub dgv_Click(sender As Object, e As EventArgs) Handles dgv.Click

    End Sub

    Private Sub dgv_DoubleClick(sender As Object, e As EventArgs) Handles dgv.DoubleClick
        pilih()
    End Sub
End Class
