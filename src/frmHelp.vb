Public Class frmHelp

    ''' <summary>
    ''' Shows dtHelp as a read-only text list. Column 0, nama_form and kategori are hidden, and
    ''' judul is bolded. Each of those named columns must exist in dtHelp or the indexer throws.
    ''' </summary>
    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With DGV
            .DataSource = dtHelp
            .Columns.Item(0).Visible = False
            .Columns.Item("nama_form").Visible = False
            .Columns.Item("kategori").Visible = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .Columns.Item("judul").DefaultCellStyle.Font = New Font(.Font.FontFamily, 9, FontStyle.Bold)
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Selection colours equal the normal colours, so a selected row looks the same as an
            ' unselected one.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = .DefaultCellStyle.ForeColor
            .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        End With

    End Sub

End Class
