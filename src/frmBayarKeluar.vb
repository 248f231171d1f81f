''' <summary>
''' Dialog for taking a payment; nothing is saved unless bSimpan is clicked, either directly or
''' through Enter.
''' </summary>
Public Class frmBayarKeluar

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBayar.TextChanged
        ' The change is recomputed on every edit as paid minus total, so a total of 150000 and a
        ' payment of 200000 shows 50000, and underpayment shows a negative number.
        tKembali.Text = CDbl(tBayar.Value) - CDbl(tTotal.Value)
    End Sub

    Private Sub FrmBayarKeluar_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Without KeyPreview, the form-level KeyDown and KeyPress handlers below would not see
        ' keys typed into the text boxes.
        KeyPreview = True
        CancelButton = bBatal
    End Sub

    Private Sub frmBayarKeluar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            bSimpan.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub BSimpan_Click(sender As System.Object, e As System.EventArgs) Handles bSimpan.Click
        ' CInt rounds the paid amount to a whole number before it is handed to the
        ' outgoing-transaction form.
        frmTambahKeluar.Simpan(CInt(tBayar.Value))
        Me.Close()
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBayar.Enter
        tBayar.SelectionStart = 1
    End Sub

    Private Sub frmBayarKeluar_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tBayar.Focus()
    End Sub

    Private Sub frmBayarKeluar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Me.Enabled Then
                If tBayar.Focused = False Then
                    If Asc(e.KeyChar) = 27 Then Exit Sub
                    If e.KeyChar = Chr(8) Then
                        ' If the text is empty, Left receives a length of -1 and throws, which the
                        ' empty Catch absorbs.
                        tBayar.Text = Microsoft.VisualBasic.Left(tBayar.Text, Len(tBayar.Text) - 1)
                    ElseIf e.KeyChar = vbCr Or e.KeyChar = vbTab Then
                    Else
                        If tBayar.SelectionLength = 0 Then
                            tBayar.AppendText(e.KeyChar)
                        Else
                            ' The typed key replaces only the selection.
                            tBayar.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            If (Asc(e.KeyChar) = 1) Then
                If tBayar.Focused = False Then
                    tBayar.Focus()
                    ' The first branch has already appended the Ctrl+A character (code 1), so this
                    ' strips it before selecting all.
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
