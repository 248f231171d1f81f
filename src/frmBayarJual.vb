Public Class frmBayarJual
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBayar.TextChanged
        ' Change is recomputed on every edit of the paid amount and goes negative when the payment
        ' is short, e.g. total 50000 and paid 30000 gives -20000, which is what the save check
        ' tests.
        tKembali.Text = tBayar.Value - tTotal.Value
    End Sub

    Private Sub FrmBayarJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' control, so Enter saves from any field.
        Me.KeyPreview = True
        Me.CancelButton = bBatal
    End Sub

    Private Sub frmBayarJual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub BSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSimpan.Click
        ' A negative change means the payment is short, so the cashier must choose before anything
        ' is saved.
        If tKembali.Value < 0 Then
            Dim result As MsgBoxResult = MsgBox("Pembayaran kurang dari yang harus dibayarkan!" & vbCrLf & _
                      "Untuk melanjukan sebagai hutang tekan 'YES'." & vbCr & _
                      "Untuk pembayaran uang pas tekan 'NO'." & vbCr & _
                      "Untuk membatalkan tekan 'Cancel'.", _
                      vbYesNoCancel + vbQuestion + vbDefaultButton2, _
                      "Pembayaran kurang")
            If result = MsgBoxResult.No Then
                ' "No" treats the payment as exact: setting tBayar to the total fires TextChanged,
                ' tKembali becomes 0, and the sale is saved below with the full total as payment.
                tBayar.Text = tTotal.Value
            ElseIf result = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                ' "Yes" copies the customer list, the selected customer and both amounts into
                ' frmKreditJual and shows it; this dialog stays open and saves nothing on this
                ' path.
                With frmKreditJual
                    .cCustomer.DataSource = frmTambahJual.cCustomer.DataSource
                    .cCustomer.DisplayMember = frmTambahJual.cCustomer.DisplayMember
                    .cCustomer.Text = frmTambahJual.cCustomer.Text
                    .tTotal.Text = Me.tTotal.Value
                    .tBayar.Text = Me.tBayar.Value
                End With
                ShowForm(frmKreditJual, Me, True)
                Exit Sub
            End If
        End If
        frmTambahJual.Simpan(tBayar.Value)
        Me.Close()
    End Sub

    Public Sub simpan(ByVal customer As String, ByVal tempo As Boolean, _
                      ByVal tgl As Date, ByVal bayar As Integer)
        ' The customer list is reloaded before the name is set, then the sale is saved with the
        ' given payment and this dialog closes.
        frmTambahJual.refreshcustomer()
        frmTambahJual.cCustomer.Text = customer
        frmTambahJual.Simpan(bayar)
        ' frmKreditJual, still open, keeps this dialog disabled, and Mono does not close a
        ' disabled form: it goes first.
        frmKreditJual.Close()
        Me.Close()
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBayar.Enter
        ' Puts the caret after the first character each time the payment box gains focus.
        tBayar.SelectionStart = 1
    End Sub

    Private Sub frmBayarJual_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Each time the dialog becomes visible, typing goes straight into the payment box.
        If Me.Visible Then tBayar.Focus()
    End Sub

    Private Sub frmBayarJual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If Me.Enabled Then
                If Not tBayar.Focused Then
                    ' Keys typed while another control has focus are redirected into tBayar; Esc
                    ' (27) is ignored.
                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = Chr(Keys.Back) Then
                        ' On empty text the length passed to Left is -1, which throws; the empty
                        ' Catch below swallows it.
                        tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1)
                    ElseIf Not (e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab)) Then
                        If tBayar.SelectionLength = 0 Then
                            tBayar.AppendText(e.KeyChar)
                        Else
                            ' The typed key takes the place of the current selection only.
                            tBayar.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            ' Character code 1 moves focus to tBayar, drops its last character and selects all of
            ' it.
            If Asc(e.KeyChar) = 1 Then
                If Not tBayar.Focused Then
                    tBayar.Focus()
                    tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1)
                    tBayar.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        ' Closes without saving, leaving the sale as it was.
        Me.Close()
    End Sub
End Class
