''' <summary>
''' Adds one customer row to tbCustomer through the shared db helper after checking the required
''' fields and the category. kosongkan resets the inputs and stores "OTOMATIS" in tID.Tag. tID's
''' Enter and Leave handlers swap that text in and out of an empty box, which is how saving knows to
''' generate an ID. Each save keeps the name in bSimpan.Tag, and closing passes it to the owner
''' form.
''' </summary>
Public Class frmTambahCustomer
    Private Sub BBatal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Public Sub kosongkan()
        ' BSimpan_Click treats this exact text in tID as a request for a generated ID.
        tID.Tag = "OTOMATIS"
        tID.Clear()
        cLevel.Text = ""
        tNama.Clear()
        tAlamat.Clear()
        tTelp.Clear()
        tKet.Clear()
        tID.Focus()
    End Sub

    Private Sub TKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tKet.KeyDown, tNama.KeyDown, tID.KeyDown, tAlamat.KeyDown, tTelp.KeyDown, cLevel.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        kosongkan()

    End Sub

    Private Sub frmTambahCustomer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Both calls bind by name at run time, so an owner without these members throws; the
            ' empty Catch lets the form close anyway. The owners keep ccustomer inside a panel, so Find
            ' searches all children.
            CallByName(Me.Owner, "refreshcustomer", CallType.Method)
            Me.Owner.Controls.Find("ccustomer", True)(0).Text = bSimpan.Tag
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tID.TextChanged

    End Sub

    Private Sub tID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tID.Enter
        If tID.Text = "OTOMATIS" Then
            tID.Clear()
        End If
    End Sub

    Private Sub tID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tID.Leave
        ' An emptied box gets the marker back, so leaving the ID blank still leads to a generated
        ' one.
        If tID.Text = "" Then
            tID.Text = tID.Tag
        End If
    End Sub

    Private Sub BSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        Dim tmp As String
        If tNama.Text = "" Then
            MsgBox("Harap isi nama Customer")
            tNama.Focus()
        ElseIf tAlamat.Text = "" Then
            MsgBox("Harap isi alamat Customer")
            tAlamat.Focus()
        ElseIf tTelp.Text = "" Then
            MsgBox("Harap isi telp Customer")
            tTelp.Focus()
        ElseIf cLevel.SelectedIndex < 0 Then
            MsgBox("Harap pilih level Customer dengan benar")
            cLevel.Focus()
        Else
            ' tmp keeps the ID because kosongkan clears tID before the grid row is selected below.
            tmp = tID.Text
            With db
                If .CheckID("tbCustomer", "id_Customer", tID.Text, "id_Customer", tID.Tag, "") Then
                    Exit Sub
                Else
                    .Add()
                    ' A typed ID is stored as entered; only the marker text is replaced with one
                    ' from Notis.
                    If tmp = "OTOMATIS" Then tmp = .Notis("tbCustomer", "id_Customer", "C", 4)
                    .Items("id_Customer", tmp, False)
                    .Items("nama_Customer", tNama.Text, False)
                    .Items("alamat_Customer", tAlamat.Text, False)
                    .Items("telp", tTelp.Text, False)
                    .Items("level", cLevel.Text, False)
                    .Items("keterangan", tKet.Text, False)
                    .Execute(.Update("tbCustomer"), True, True, True)
                    frmCustomer.Tampil()

                    ' FormClosing writes this name into the owner's ccustomer control.
                    bSimpan.Tag = tNama.Text
                    kosongkan()
                End If
            End With

            If frmCustomer.Visible Then frmCustomer.dgv.SetBarisX(tmp)
        End If
    End Sub

    Private Sub BBaru_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBaru.Click
        kosongkan()
    End Sub

End Class
