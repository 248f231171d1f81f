Public Class frmKreditJual

    ''' <summary>
    ''' Keeps the due-date combo, its label and its picker enabled only while the box is ticked; the
    ''' designer starts all three disabled.
    ''' </summary>
    Private Sub cxTempo_CheckedChanged(sender As Object, e As EventArgs) Handles cxTempo.CheckedChanged
        cTempo.Enabled = cxTempo.Checked
        lTempo.Enabled = cxTempo.Checked
        tglTempo.Enabled = cxTempo.Checked
    End Sub

    Private Sub tBayar_TextChanged(sender As Object, e As EventArgs) Handles tBayar.TextChanged
        On Error Resume Next
        ' Balance is total minus payment, e.g. 500000 - 200000 shows 300000; on error the old text
        ' stays.
        tSisa.Text = tTotal.Value - tBayar.Value
    End Sub

    Private Sub bBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Private Sub bSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        ' The picker's date is passed even when the box is unticked, alongside the flag.
        frmBayarJual.simpan(cCustomer.Text, cxTempo.Checked, tglTempo.Value, tBayar.Value)
        Me.Close()
    End Sub
End Class
