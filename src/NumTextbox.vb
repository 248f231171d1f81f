Public Class NumTextbox
    Inherits TextBox
    ''' <summary>
    ''' Only digits 0-9 and backspace can be typed. Ctrl+A selects all instead. Pasted text does not
    ''' pass through this check.
    ''' </summary>
    Private Sub NumTextbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then 'Selain angka yang di perbolehkan . 48 - 57 "0" - "9"
                e.Handled = True
            End If
        End If
        If Asc(e.KeyChar) = 1 Then sender.SelectAll() : e.Handled = True
    End Sub

    Private Sub NumTextbox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Enter selects the whole entry so the next typing replaces it.
        If e.KeyCode = Keys.Enter Then : sender.SelectAll() : End If
    End Sub

End Class
