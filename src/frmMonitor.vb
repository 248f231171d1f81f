''' <summary>
''' Groups active products in tbproduk by the column chosen in cGroup and shows each group's item
''' count, total stock and capital, with the summed capital below. Selecting the first option on
''' load fires the change handler, which runs the first query.
''' </summary>
Public Class frmMonitor
    Private Sub frmMonitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cGroup.SelectedIndex = 0
    End Sub
    Sub tampil()
        On Error Resume Next
        ' The display text becomes the column name, so "Nama Supplier" is queried as
        ' Nama_Supplier.
        Dim group = Replace(cGroup.Text, " ", "_")
        dgv.DataSource = db.GetDatatable("select " & group & ",CAST(count(stok) AS DOUBLE) as Item,CAST(sum(stok) AS DOUBLE) as jumlah,CAST(sum(harga_pokok * stok) AS DOUBLE) as modal from tbproduk  where  status='aktif' group by " & group)
        Dim dt As DataTable = dgv.DataSource
        lTotal.Text = "Total Modal : " & NoRp(Convert.ToInt64(dt.Compute("SUM(modal)", String.Empty)))
    End Sub

    Private Sub cGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cGroup.SelectedIndexChanged
        tampil()
    End Sub
End Class
