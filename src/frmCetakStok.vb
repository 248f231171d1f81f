Imports MySql.Data.MySqlClient
''' <summary>
''' Builds a stock report and shows it in pPreview from the mode, filter and condition choices.
''' Tampil is the only place that builds it: it turns cKondisi into an extra SQL condition and
''' passes it to CetakStok with the filter value. Changing the mode reloads cFilter with categories
''' or vendors. Changes to mode, filter or condition rebuild the report only once one exists, so the
''' first one comes from showing the form.
''' </summary>
Public Class frmCetakStok
    Private WithEvents Preview As clsPreview
    Dim freze As Boolean
    Public Sub Tampil()
        ' The old preview is disposed before the new one is built, so only one report control
        ' stays in pPreview.
        If Not IsNothing(Preview) Then
            Preview.Dispose()
        End If
        Dim sqlStr As String = ""
        ' Each fragment starts with "and" so it is added to an existing condition; index -1
        ' (nothing selected) gives an empty string, the same as "Semua Kondisi".
        Select Case cKondisi.SelectedIndex
            Case 0
                sqlStr = ""
            Case 1
                sqlStr = " and Stok > 0  "
            Case 2
                sqlStr = " and Stok < 0  "
            Case 3
                sqlStr = " and Stok = 0  "
        End Select

        ' Mode 1 (item name) takes the typed text from tCari; categories and vendors take the
        ' chosen cFilter entry.
        If cMode.SelectedIndex = 1 Then
            Preview = CetakStok(cMode.Text, tCari.Text, "", True, sqlStr)
        Else
            Preview = CetakStok(cMode.Text, cFilter.Text, "", True, sqlStr)
        End If

        pPreview.Controls.Add(Preview)
        With Preview
            .Dock = DockStyle.Fill
        End With
    End Sub
    Public Sub refreshvendor()
        cFilter.DataSource = Nothing
        cFilter.DataSource = db.GetDatatable("select vendor from tbvendor")
        cFilter.DisplayMember = "vendor"
    End Sub
    Public Sub refreshkategori()
        cFilter.DataSource = Nothing
        cFilter.DataSource = db.GetDatatable("select kategori from tbkategori")
        cFilter.DisplayMember = "kategori"
    End Sub
    Private Sub bRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    Private Sub cMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMode.SelectedIndexChanged
        ' tCari and cFilter sit at the same spot, so exactly one of them is shown.
        tCari.Visible = cMode.SelectedIndex = 1
        cFilter.Visible = cMode.SelectedIndex <> 1
        ' Rebinding DataSource raises cFilter's SelectedIndexChanged, and freze stops that handler
        ' from rebuilding the report in the middle of the reload.
        freze = True
        If cMode.SelectedIndex = 0 Then
            refreshkategori()
        Else
            refreshvendor()
        End If
        freze = False
        tCari.Clear()
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub

    Private Sub cFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cFilter.SelectedIndexChanged
        If freze Then Exit Sub
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub

    Private Sub frmCetakStok_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            SelectMenu(My.Forms.frmAlat.mnCetakStok)
            refreshkategori()
            ' When Preview already exists, this may fire the mode handler, which reloads the
            ' categories and rebuilds the report once before the final Tampil.
            cMode.SelectedIndex = 0
            cKondisi.SelectedIndex = 0
            Tampil()
        End If
    End Sub

    Private Sub cKondisi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cKondisi.SelectedIndexChanged
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub
End Class
