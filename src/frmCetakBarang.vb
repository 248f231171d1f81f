Public Class frmCetakBarang
    Private WithEvents Preview As clsPreview
    Sub Tampil()
        ' Disposing the old preview first keeps each rebuild from leaving the previous control
        ' alive; the new one is added to pPreview.
        If Not IsNothing(Preview) Then Preview.Dispose()
        Preview = CetakBarang(cMode.Text, cFilter.Text, "", True)
        pPreview.Controls.Add(Preview)
        With Preview
            .Dock = DockStyle.Fill
        End With
    End Sub
    Private Sub frmCetakBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both SelectedIndexChanged handlers fire here, but Preview is still Nothing, so they skip
        ' rebuilding and Tampil below builds the preview once.
        cMode.SelectedIndex = 0
        cFilter.SelectedIndex = 0
        Tampil()
    End Sub
    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        Call Tampil()
    End Sub
    Private Sub cMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cMode.SelectedIndexChanged
        ' The grouping picker shows only for index 0 ("Inventaris"); cFilter.Text is still passed
        ' to CetakBarang when hidden.
        lFilter.Visible = cMode.SelectedIndex = 0
        cFilter.Visible = cMode.SelectedIndex = 0
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub
    Private Sub cFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cFilter.SelectedIndexChanged
        If Not IsNothing(Preview) Then
            Tampil()
        End If
    End Sub
End Class
