Public Class frmLevel

    Private Sub frmLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Function SqlText(ByVal value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Lists only levels whose level_index is at least Leveling.LevelIndex, so with a LevelIndex of
    ''' 2, levels indexed 0 or 1 never appear; the menu column stays in the bound table but is
    ''' hidden from the grid.
    ''' </summary>
    Sub tampil()
        With dgv
            .DataSource = db.GetDatatable("select * from tblevel where level_index>=" & Leveling.LevelIndex)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("menu").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Updates the title and has Leveling.Load fill the menu panel with the access settings of the
    ''' named level.
    ''' </summary>
    Sub Generate(NamaLevel As String, aktif As Boolean)
        lJudul.Text = "Konfigurasi Hak Akses Level " & NamaLevel
        Leveling.Load(menu, NamaLevel)
    End Sub

    Private Sub tKet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        KeyDownMove(sender, e)
    End Sub

    Private Sub bSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        Dim dt As DataTable = dgv.DataSource
        If tLevel.Text = "" Then
            MsgBox("Harap isi nama level", MsgBoxStyle.Exclamation, "Data Kurang Lengkap")
            tLevel.Focus()
            Exit Sub
        End If

        ' Duplicate names are checked against the grid's DataTable rather than the database, with
        ' quotes doubled for DataTable.Select syntax; keeping the unchanged name is allowed.
        If dt.Select("nama_level='" & Replace(tLevel.Text, "'", "''") & "'").Length > 0 And tLevel.Text <> tLevel.Tag Then
            MsgBox(tLevel.Text & " sudah ada. Silahkan gunakan nama lain!", MsgBoxStyle.Exclamation, "Duplikasi Data")
            tLevel.Focus()
            Exit Sub
        End If

        With db
            Dim Q As String = ""
            ' tLevel.Tag holds the name the selected level had when loaded, and an empty Tag means
            ' a new level, which starts with menu set to -1; otherwise the row is located by its
            ' old name.
            If (tLevel.Tag = "") Then
                .Add() : .Items("menu", -1)
            Else
                .Edit("nama_level='" & SqlText(tLevel.Tag) & "'")
            End If
            .Items("nama_level", tLevel.Text)
            .Items("keterangan", tKet.Text)
            .Items("level_index", tIndex.Text)
            Q = .Update("tblevel")
            ' A rename rewrites the old name in tbadmin.level and tbakses.nama_level too, and all
            ' SQL returned by Update is joined in Q and run in a single Execute call.
            If tLevel.Tag <> "" Then
                .Edit("level='" & SqlText(tLevel.Tag) & "'") : .Items("level", tLevel.Text) : Q &= .Update("tbadmin")
                .Edit("nama_level='" & SqlText(tLevel.Tag) & "'") : .Items("nama_level", tLevel.Text) : Q &= .Update("tbakses")
            End If

            .Execute(Q, True, True, True)
            Leveling.CekLevel()

            ' Clearing resets Tag before the grid reloads, so the next selection is loaded rather
            ' than skipped.
            kosongkan()
            tampil()
        End With
    End Sub


    Private Sub dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellClick
        pilih()
    End Sub
    Sub pilih()
        On Error Resume Next
        Dim dr = dgv.CurrentRow
        ' Skips rows already loaded, because both CellClick and SelectionChanged call pilih and
        ' would otherwise rebuild the menu twice.
        If tLevel.Tag = dr.Cells("nama_level").Value Then
            Exit Sub
        End If
        Generate(dr.Cells("nama_level").Value, CBool(dr.Cells("level_index").Value > 0))
        tLevel.Tag = dr.Cells("nama_level").Value
        tLevel.Text = tLevel.Tag
        tKet.Text = dr.Cells("keterangan").Value
        tIndex.Text = dr.Cells("level_index").Value

        bSimpan.Text = "Update"

        ' The level equal to Log.Level cannot be updated or deleted here.
        bSimpan.Enabled = Log.Level <> tLevel.Tag
        bHapus.Enabled = bSimpan.Enabled
    End Sub
    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        pilih()
    End Sub
    ''' <summary>
    ''' Each time the form is shown, the list is reloaded and the inputs are returned to new-level
    ''' mode.
    ''' </summary>
    Private Sub frmLevel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tampil()
            kosongkan()
        End If
    End Sub

    Private Sub tLevel_TextChanged(sender As Object, e As EventArgs) Handles tLevel.TextChanged

    End Sub
    Private Sub frmLevel_KeyDown(sender As Object, e As KeyEventArgs) Handles tKet.KeyDown, tLevel.KeyDown, tIndex.KeyDown
        KeyDownMove(sender, e)
    End Sub

    Private Sub bTambah_Click(sender As Object, e As EventArgs) Handles bTambah.Click
        kosongkan()
    End Sub

    ''' <summary>
    ''' Puts the form in new-level mode, with the index defaulting to the lowest index the list
    ''' shows.
    ''' </summary>
    Sub kosongkan()
        bSimpan.Enabled = True
        bHapus.Enabled = False
        bSimpan.Text = "Simpan"
        tLevel.Tag = ""
        tLevel.Clear()
        tKet.Clear()
        tIndex.Text = Leveling.LevelIndex
    End Sub

    Private Sub tIndex_Leave(sender As Object, e As EventArgs) Handles tIndex.Leave
        ' Raises an index below the floor: with LevelIndex 2, typing 1 becomes 2 on leaving the
        ' box.
        If tIndex.Value < Leveling.LevelIndex Then
            tIndex.Text = Leveling.LevelIndex
        End If
    End Sub

    Private Sub tIndex_TextChanged(sender As Object, e As EventArgs) Handles tIndex.TextChanged

    End Sub

    Private Sub bHapus_Click(sender As Object, e As EventArgs) Handles bHapus.Click
        Dim r = MsgBox("Hapus " & tLevel.Tag & "?", MsgBoxStyle.Question + vbYesNo, "Hapus Level")
        If r = vbNo Then Exit Sub
        ' Deletion is refused while any tbadmin account still uses the level; otherwise the level
        ' and its tbakses rows are removed.
        If db.GetDatatable("select level from tbadmin where level='" & SqlText(tLevel.Tag) & "'").Rows.Count > 0 Then
            MsgBox("Level " & tLevel.Tag & " tidak dapat dihapus! terdapat akun dengan level ini.", MsgBoxStyle.Exclamation, "Hapus Level")
            Exit Sub
        End If

        db.Delete("tblevel", "nama_level='" & SqlText(tLevel.Tag) & "'")
        db.Delete("tbakses", "nama_level='" & SqlText(tLevel.Tag) & "'")
        kosongkan()
        tampil()
        ' Removes the access controls that Generate loaded for the deleted level.
        menu.Controls.Clear()
    End Sub
End Class
