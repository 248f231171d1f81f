''' <summary>
''' Settles a purchase payment, where only the paid box takes input and the total and change boxes
''' are read-only. Every edit of the paid amount recomputes the change as paid minus total.
''' KeyPreview lets the form see keystrokes first, so Enter triggers Simpan and keys typed while
''' another control has focus are written into the paid box. Simpan passes the paid amount to
''' frmTambahBeli.Simpan and then closes the dialog.
''' </summary>
Public Class frmBayarBeli

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBayar.TextChanged
        ' For example, a total of 150000 and a payment of 200000 give 50000, and paying less than
        ' the total gives a negative change.
        tKembali.Text = tBayar.Value - tTotal.Value
    End Sub

    Private Sub FrmBayarBeli_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Without this, the form's KeyDown and KeyPress handlers would not see keys sent to the
        ' focused control.
        Me.KeyPreview = True
        Me.CancelButton = bBatal
    End Sub

    Private Sub frmBayarBeli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub BSimpan_Click(sender As System.Object, e As System.EventArgs) Handles bSimpan.Click
        frmTambahBeli.Simpan(tBayar.Value)
        Me.Close()
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBayar.Enter
        tBayar.SelectionStart = 1
    End Sub

    Private Sub frmBayarBeli_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' This runs every time the dialog is shown, so typing always starts in the paid box.
            tBayar.Focus()
        End If
    End Sub

    Private Sub frmBayarBeli_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Me.Enabled Then
                If tBayar.Focused = False Then
                    If Asc(e.KeyChar) = 27 Then
                        Exit Sub
                    ElseIf e.KeyChar = Chr(8) Then
                        ' When the text is empty, Len - 1 is -1, so Left throws and the Catch
                        ' below swallows the error.
                        tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1)
                    ElseIf Not e.KeyChar = Chr(13) And Not e.KeyChar = Chr(9) Then
                        If tBayar.SelectionLength = 0 Then
                            tBayar.AppendText(e.KeyChar)
                        Else
                            tBayar.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            ' Ctrl+A arrives as character 1 and was already appended by the branch above, so it is
            ' trimmed off before the text is selected.
            If Asc(e.KeyChar) = 1 Then
                If tBayar.Focused = False Then
                    tBayar.Focus()
                    tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1)
                    tBayar.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bBatal_Click(sender As System.Object, e As System.EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

End Class
