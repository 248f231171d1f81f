''' <summary>
''' The payment dialog recalculates the change box as payment minus total on every edit of the
''' payment box. KeyPreview lets the form see keys first, so typed characters are forwarded into
''' that box even when another control has focus. Enter clicks the save button, which passes the
''' payment to frmTambahMasuk.Simpan and closes the form, while cancel only closes it.
''' </summary>
Public Class frmBayarMasuk


    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles tBayar.TextChanged
        ' The change goes negative while the payment is short, for example total 50000 and payment
        ' 20000 shows -30000.
        tKembali.Text = CDbl(tBayar.Value) - CDbl(tTotal.Value)
    End Sub

    Private Sub FrmBayarMasuk_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Without this, the form's KeyDown and KeyPress would not fire while a child control has
        ' focus.
        Me.KeyPreview = True
        Me.CancelButton = bBatal

    End Sub

    Private Sub frmBayarMasuk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the button, so the key and the click share one save path.
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub BSimpan_Click(sender As System.Object, e As System.EventArgs) Handles bSimpan.Click
        'command tambah barang
        Call frmTambahMasuk.Simpan(CInt(tBayar.Value))
        ' The form closes only if Simpan returns without throwing.
        Me.Close()
    End Sub

    Private Sub TextBox2_Enter(sender As Object, e As System.EventArgs) Handles tBayar.Enter
        'command selection start textbox - untuk mengatasi masalah data input
        tBayar.SelectionStart = 1


    End Sub


    Private Sub frmBayarMasuk_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            tBayar.Focus()
        End If
    End Sub


    Private Sub frmBayarMasuk_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'CommandKeypress untuk komponen ini
        Try


            If Me.Enabled Then

                If tBayar.Focused = False Then
                    If Asc(e.KeyChar) = 27 Then Exit Sub 'command batal
                    If e.KeyChar = Chr(8) Then
                        ' On empty text this is Left with -1, which throws, and the Catch below
                        ' swallows it.
                        tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1) 'command hapus
                    ElseIf e.KeyChar <> Chr(13) And e.KeyChar <> Chr(9) Then
                        If tBayar.SelectionLength = 0 Then 'command tambah karakter
                            tBayar.AppendText(e.KeyChar) 'penambahah karakter

                        Else
                            ' The typed character replaces only the selection.
                            tBayar.SelectedText = e.KeyChar

                        End If
                    End If

                End If
            End If
            ' Code 1 is Ctrl+A; the block above already appended it, so the last character is
            ' trimmed before selecting all.
            If Asc(e.KeyChar) = 1 Then
                If tBayar.Focused = False Then
                    tBayar.Focus()

                    tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1) 'hilangkan karakter terakhirnya
                    tBayar.SelectAll() 'lakukan select all'
                    e.Handled = True 'hilangkan beep 'command control + A  - ctrl + A
                End If
            End If
        Catch ex As Exception
            'jangan salahin message handler blm selesai

        End Try
    End Sub
'command batal_click berfungsi untuk menutup form pembayaranmasuk'
    Private Sub bBatal_Click(sender As System.Object, e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
End Class
