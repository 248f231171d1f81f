''' <summary>
''' Shows stock movements from tbmutasi for the product whose id is held in the form's Tag, either
''' as one row of summed totals or as every movement row. Each time the form becomes visible it
''' reloads the summary, and while it is visible a mode change reloads the grid, so Tag must be set
''' before the form is shown.
''' </summary>
Public Class frmMutasi

    Private Sub frmMutasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub frmMutasi_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ringkas()
        End If
    End Sub
    Sub ringkas()
        With dgv
            .DataSource = Nothing
            .DataSource = db.GetDatatable("select sum(stok_awal) AS 'Stok awal',sum(masuk) as 'stok masuk',sum(keluar) as stok_keluar,sum(penjualan) as penjualan,sum(pembelian) as pembelian,sum(retur) as retur, sum(rusak) as rusak from tbmutasi GROUP BY id_produk HAVING id_produk='" & IdProdukLiteral() & "' ")

        End With
    End Sub
    Sub detail()
        With dgv
            .DataSource = Nothing
            .DataSource = db.GetDatatable("select * from tbmutasi where id_produk='" & IdProdukLiteral() & "'")
            .Columns("id_produk").Visible = False
            .Columns("id_mutasi").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Tag is converted to text and escaped so it can sit inside the single-quoted literal that
    ''' both queries build.
    ''' </summary>
    Private Function IdProdukLiteral() As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(Me.Tag))
    End Function

    Private Sub cMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cMode.SelectedIndexChanged
        ' While hidden, changes are ignored, since becoming visible already loads the summary.
        If Not Me.Visible Then
            Exit Sub
        End If
        If cMode.SelectedIndex = 0 Then
            ringkas()
        Else
            detail()
        End If
    End Sub
End Class
