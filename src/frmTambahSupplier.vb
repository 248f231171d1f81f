Imports MySql.Data.MySqlClient

Public Class frmTambahSupplier
    Private Sub BBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
    Public Sub kosongkan()
        With Me
            ' The placeholder lives in Tag so that tID_Leave can restore it when the ID field is
            ' left empty; BSimpan_Click treats that placeholder as a request to generate the ID.
            tid.tag = "OTOMATIS"
            tid.Clear()
            tnama.Clear()
            talamat.Clear()
            ttelp.Clear()
            tket.Clear()

            tid.Focus()
        End With
    End Sub
    ''' <summary>
    ''' One handler for all five text boxes, so every field handles keys through KeyDownMove in the
    ''' same way.
    ''' </summary>
    Private Sub TKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tKet.KeyDown, tID.KeyDown, tNama.KeyDown, tTelp.KeyDown, tAlamat.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        kosongkan()
    End Sub


    Private Sub frmTambahSupplier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Calls the owner's method by name at run time; any exception, such as a missing owner
            ' or method, is ignored so closing the form never fails.
            Call CallByName(Me.Owner, "refreshcustomer", CallType.Method)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tID.TextChanged

    End Sub
    Private Sub tID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tID.Enter
        If tID.Text = "OTOMATIS" Then tID.Clear()
    End Sub

    Private Sub tID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tID.Leave
        ' Leaving the field empty puts the placeholder from Tag back.
        If tID.Text = "" Then tID.Text = tID.Tag
    End Sub

    Private Sub BSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        ' Name, address and phone are checked in this order; only the first empty one is reported
        ' and focused, and notes may stay empty.
        If tNama.Text = "" Then
            MsgBox("Harap isi nama supplier")
            tNama.Focus()
        ElseIf tAlamat.Text = "" Then
            MsgBox("Harap isi alamat supplier")
            tAlamat.Focus()
        ElseIf tTelp.Text = "" Then
            MsgBox("Harap isi telp supplier")
            tTelp.Focus()
        Else
            ' Copied before kosongkan clears tID, so the saved ID is still known later for
            ' selecting the new row.
            Dim notis As String = tID.Text

            With db
                ' If CheckID returns True, the save stops here and nothing is written.
                If .CheckID("tbsupplier", "id_supplier", tid.Text, "id_supplier", tid.Tag, "") = True Then
                    Exit Sub
                End If
                .Add()
                ' A new ID is only requested from Notis while the field still holds the
                ' placeholder; a typed ID is saved as entered.
                If notis = "OTOMATIS" Then
                    notis = .Notis("tbsupplier", "id_supplier", "S", 4)
                End If
                .Items("id_supplier", notis, False)
                .Items("nama_supplier", tNama.Text, False)
                .Items("alamat_supplier", tAlamat.Text, False)
                .Items("telp", tTelp.Text, False)
                .Items("keterangan", tKet.Text, False)
                .Execute(.Update("tbsupplier"), True, True, True)

                ' The list is reloaded before the new row is selected by its ID.
                frmSupplier.Tampil()
                kosongkan()
                If frmSupplier.Visible Then
                    frmSupplier.dgv.SetBarisX(notis)
                End If
                ' Only forms that are open are refreshed, so their supplier lists show the new
                ' record.
                If frmTambahBeli.Visible Then
                    frmTambahBeli.refreshsupplier()
                End If
                If frmTambahMasuk.Visible Then
                    frmTambahMasuk.refreshsupplier()
                End If
                Try
                    Call CallByName(Me.Owner, "refreshsupplier", CallType.Method)
                Catch ex As Exception

                End Try
            End With
        End If
    End Sub

    Private Sub BBaru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBaru.Click
        kosongkan()
    End Sub
End Class
