''' <summary>
''' Edits one customer record that is loaded from a grid row by edit and written back by
''' BSimpan_Click.
''' </summary>
Public Class frmEditCustomer

    Private Sub BBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Close()
    End Sub

    ''' <summary>
    ''' Call edit before the form is used. tID.Tag keeps the original ID: tID_Leave restores it, and
    ''' BSimpan_Click uses it for both the duplicate check and the update's WHERE clause.
    ''' </summary>
    Public Sub edit(ByVal dr As DataGridViewRow)
        With dr
            tID.Tag = .Cells("id_Customer").Value
            tID.Text = .Cells("id_Customer").Value
            tNama.Text = .Cells("nama_Customer").Value
            cLevel.Text = .Cells("level").Value
            tAlamat.Text = .Cells("alamat_Customer").Value
            tTelp.Text = .Cells("telp").Value
            tKet.Text = .Cells("keterangan").Value

            tID.Focus()
        End With
    End Sub

    ''' <summary>
    ''' The five text boxes share this key handler, but cLevel does not.
    ''' </summary>
    Private Sub TKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tKet.KeyDown, tNama.KeyDown, tAlamat.KeyDown, tTelp.KeyDown, tID.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmTambahCustomer_FormClosing(ByVal sender As System.Object, _
                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' If the ID box is left empty, it reverts to the original ID from edit.
    ''' </summary>
    Private Sub tID_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tID.Leave
        If tID.Text = "" Then tID.Text = tID.Tag
    End Sub

    Private Sub BSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        'validasi       -----------------------------------------------------------
        If tNama.Text = "" Then
            MsgBox("Harap isi nama Customer")
            tNama.Focus()
            Exit Sub
        End If

        If tAlamat.Text = "" Then
            MsgBox("Harap isi alamat Customer")
            tAlamat.Focus()
            Exit Sub
        End If

        If tTelp.Text = "" Then
            MsgBox("Harap isi telp Customer")
            tTelp.Focus()
            Exit Sub
        End If

        ' An index of -1 means the combo text matches none of the three items, whether it was
        ' typed or loaded by edit.
        If cLevel.SelectedIndex < 0 Then
            MsgBox("Harap pilih level Customer dengan benar")
            cLevel.Focus()
            Exit Sub
        End If

        Dim id As String = tID.Text
        With db
            ' CheckID receives the new ID and the original Tag. A true result ends the save with
            ' nothing written.
            If .CheckID("tbCustomer", "id_Customer", tID.Text, "id_Customer", tID.Tag, "") Then Exit Sub

            ' The row is found by its original ID, so changing the ID updates the same record.
            ' Quotes are doubled, so O'Neil becomes 'O''Neil'.
            .Edit("id_Customer='" & Replace(Replace(CStr(tID.Tag), "\", "\\"), "'", "''") & "'")
            .Items("id_Customer", id, False)
            .Items("nama_Customer", tNama.Text, False)
            .Items("alamat_Customer", tAlamat.Text, False)
            .Items("telp", tTelp.Text, False)
            .Items("level", cLevel.Text, False)
            .Items("keterangan", tKet.Text, False)
            .Execute(.Update("tbCustomer"), True, True, True)

            ' Tampil runs before SetBarisX, so the new ID is looked up in the reloaded grid.
            With frmCustomer.dgv
                frmCustomer.Tampil()
                .SetBarisX(id)
            End With

            bBatal.PerformClick()
        End With
    End Sub
End Class
