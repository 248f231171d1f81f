Public Class frmCetakDaftar
    Private WithEvents Preview As clsPreview

    Public Sub Tampil()
        ' Disposing the old preview before building a new one keeps only one preview inside
        ' pPreview, and the mode passed is the combo's visible text, one of its two designer
        ' items.
        If Not IsNothing(Preview) Then
            Preview.Dispose()
        End If
        Preview = mdlCetak.CetakBarang(cMode.Text, "kategori", "", True)
        pPreview.Controls.Add(Preview)
        With Preview
            .Dock = DockStyle.Fill
        End With
    End Sub
    Private Sub frmCetakDaftar_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        Tampil()
    End Sub

    Private Sub cMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cMode.SelectedIndexChanged
        ' The SelectedIndex reset on first showing fires this while Preview is still Nothing, so
        ' the explicit Tampil call is what builds the first preview.
        If Not IsNothing(Preview) Then
            Tampil()
        End If

    End Sub

    Private Sub frmCetakDaftar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            SelectMenu(frmAlat.mnDaftar)
            cMode.SelectedIndex = 0
            Tampil()
        End If
    End Sub
End Class
