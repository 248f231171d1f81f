''' <summary>
''' Adds one vendor to tbVendor. After each save the form is emptied for the next entry, the
''' vendor list is reloaded and the owner (an open product form) reloads its vendor combo.
''' </summary>
Public Class frmTambahVendor
    Private Sub BBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Sub Kosongkan()
        tVendor.Clear()
        tKet.Clear()
        tVendor.Focus()
    End Sub

    ''' <summary>
    ''' Both text boxes send their key presses through the same KeyDownMove call.
    ''' </summary>
    Private Sub TKet_KeyDown(sender As Object, e As KeyEventArgs) Handles tKet.KeyDown, tVendor.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahVendor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Kosongkan()
    End Sub

    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        If tVendor.Text = "" Then MsgBox("Harap isi Vendor") : tVendor.Focus() : Exit Sub
        Dim sVendor As String = tVendor.Text

        With db
            ' When CheckID returns True, the vendor already exists and nothing is written.
            If .CheckID("tbVendor", "vendor", sVendor, "vendor", "", "") = True Then
                Exit Sub
            End If
            .ExecuteReaderWithValues("insert into tbvendor (vendor,keterangan) values (@p0,@p1)", sVendor, tKet.Text)
        End With

        ' The list is reloaded before the new row is selected by its name.
        frmVendor.Tampil()
        If frmVendor.Visible Then
            frmVendor.dgv.SetBarisX(sVendor)
        End If
        Try
            ' Opened from a product form, the owner reloads its vendor combo; any other owner
            ' has no such method and the error is ignored.
            Call CallByName(Me.Owner, "refreshVendor", CallType.Method)
        Catch ex As Exception

        End Try
        Kosongkan()
    End Sub

    Private Sub BBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        Kosongkan()
    End Sub
End Class
