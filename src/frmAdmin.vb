''' <summary>
''' Manages the rows of tbadmin. It lists them joined to tblevel, showing only levels whose
''' level_index is at least Leveling.LevelIndex, and lets the user add, update or delete an entry.
''' tUser.Tag holds the username of the row being edited: an empty Tag means a new row, and
''' Kosongkan resets it. Picking a grid row runs Edit, which fills the inputs. bSimpan_Click then
''' validates and writes through db, while Hapus deletes by Tag. Both end by reloading through
''' tampil. Typing in tcari filters the DefaultView of db.ActiveTable.
''' </summary>
Public Class frmAdmin
    Public Sub tampil()
        With dgv
            ' The level filter uses >=, so with LevelIndex 2 the grid shows rows whose level has
            ' index 2 or 3 but hides index 1.
            .DataSource = db.GetDatatable("select * from tbadmin,tblevel where tbadmin.level=tblevel.nama_level and tblevel.level_index>=" & Leveling.LevelIndex)
            ' These columns are only hidden, not removed, so Edit can still read the password and
            ' level values from the current row.
            .Columns("password").Visible = False
            .Columns("nama_level").Visible = False
            .Columns("keterangan").Visible = False
            .Columns("level_index").Visible = False
            .Columns("menu").Visible = False
        End With
        ' Clearing after every reload puts the form back in add mode.
        Kosongkan()
    End Sub
    Public Sub Kosongkan()
        tUser.Clear()
        ' An empty Tag is what bSimpan_Click reads as insert rather than update.
        tUser.Tag = ""
        tpass.Clear()
        tpass2.Clear()
        clevel.Text = ""
        bSimpan.Text = "Simpan"
        bHapus.Enabled = False
        tUser.Focus()
    End Sub
    Public Sub Edit()
        With dgv
            Try
                If .RowCount < 0 Then Exit Sub
                tUser.Text = .Item("username", .CurrentRow.Index).Value
                tUser.Tag = tUser.Text
                ' The stored password is passed through BacaKode2 before display. tpass2 is left
                ' blank, so the user must retype it before bSimpan_Click's match check passes.
                tpass.Text = BacaKode2(.Item("password", .CurrentRow.Index).Value)
                tpass2.Text = ""
                clevel.Text = .Item("level", .CurrentRow.Index).Value
                ' Delete is disabled when the selected username equals Log.Username.
                bHapus.Enabled = (Log.Username <> tUser.Tag)
                bSimpan.Text = "Update"
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub frmAdmin_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            tampil()
            Kosongkan()
            refreshlevel()
            SelectMenu(frmPengaturan.mnAkun)
            tcari.Focus()
        End If
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpass2.TextChanged
    End Sub
    Private Sub clevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles clevel.KeyDown, tUser.KeyDown, tpass.KeyDown, tpass2.KeyDown
        KeyDownMove(sender, e, False)
    End Sub
    Private Function SqlText(ByVal value As Object) As String
        ' Doubles backslashes and single quotes for use inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        Return Replace(Replace(CStr(value), "\", "\\"), "'", "''")
    End Function
    Public Sub Hapus()
        Try
            If bHapus.Enabled = False Then Exit Sub
            If MsgBox("Anda yakin akan menghapus " & dgv.Item("username", dgv.CurrentRow.Index).Value & " dari database?", vbYesNo + vbQuestion, "Hapus Admin") = vbNo Then Exit Sub
            ' Deletes by Tag, the username loaded by Edit, not by whatever is now typed in tUser.
            db.Delete("tbadmin", "username='" & SqlText(tUser.Tag) & "'")
            tampil()
            Kosongkan()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub bHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHapus.Click
        Hapus()
    End Sub

    Private Sub bTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTambah.Click
        Kosongkan()
    End Sub

    Private Sub tcari_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcari.TextChanged
        Try
            ' Any error from the filter expression is swallowed, leaving the previous filter in
            ' place.
            db.ActiveTable.DefaultView.RowFilter = "username like '%" & FilterText(sender.text) & "%'"
        Catch ex As Exception
        End Try
    End Sub

    Private Function FilterText(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value
            Select Case ch
                ' Brackets make DataView LIKE treat these characters literally, e.g. a%b becomes
                ' a[%]b.
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        Edit()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Delete Then
            Hapus()
        End If
    End Sub

    Public Sub refreshlevel()
        On Error Resume Next
        clevel.DataSource = db.GetDatatable("select * from tblevel where level_index>=" & Leveling.LevelIndex)
        clevel.DisplayMember = "nama_level"
    End Sub
    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        ' Refilling only when the grid has focus keeps selection changes caused by reloading from
        ' overwriting the inputs.
        If dgv.Focused Then Edit()
    End Sub

    Private Sub frmAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub bSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        If tUser.Text = "" Then
            MsgBox("Harap isi username", vbExclamation, "Data Belum Lengkap")
            tUser.Focus()
            Exit Sub
        ElseIf tpass.TextLength < 4 Then
            MsgBox("Password minimal terdiri dari 4 digit", vbExclamation, "Kesalahan")
            tpass.Focus()
            Exit Sub
        ElseIf tpass.Text = "" Then
            MsgBox("Harap isi password", vbExclamation, "Data Belum Lengkap")
            tpass.Focus()
            Exit Sub
        ElseIf tpass.Text <> tpass2.Text Then
            MsgBox("Harap ulangi password dengan benar", vbExclamation, "Password tidak sesuai")
            tpass2.Focus()
            Exit Sub
        ElseIf clevel.SelectedIndex < 0 Then
            MsgBox("Harap pilih level dengan benar", vbExclamation, "Level Salah")
            clevel.Focus()
            Exit Sub
        End If

        With db
            ' An empty Tag starts an insert. Otherwise the edit targets the original username, so
            ' renaming a user works.
            If tUser.Tag = "" Then
                .Add()
            Else
                .Edit("username='" & SqlText(tUser.Tag) & "'")
            End If
            ' When CheckID returns True nothing is written, and the inputs stay as typed.
            If .CheckID("tbadmin", "username", tUser.Text, "username", tUser.Tag, "") = True Then Exit Sub
            .Items("username", tUser.Text, False)
            ' The password is stored through TulisKode2, the counterpart of the BacaKode2 call in
            ' Edit.
            .Items("password", TulisKode2(tpass.Text), False)
            .Items("level", clevel.Text, False)
            .Execute(.Update("tbadmin"), False, True, True)
            Kosongkan()
            tampil()
        End With

    End Sub

    Private Sub BtnClose1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseChild()
    End Sub
End Class
