<System.ComponentModel.DefaultEvent("Click")> _
Public Class btnClose
    ''' <summary>
    ''' Holds the back color read at Load so the hover and press colors can be undone. It stays
    ''' empty until Load has run.
    ''' </summary>
    Dim clr As Color
    Private Sub btnClose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clr = BackColor
    End Sub

    ''' <summary>
    ''' Hover and press colors apply whether the pointer is over the control itself or over its
    ''' label, so the whole button reacts.
    ''' </summary>
    Private Sub tbl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, lbl.MouseEnter, MyBase.MouseHover, lbl.MouseHover
        BackColor = Color.IndianRed
    End Sub
    ''' <summary>
    ''' Releasing the mouse also restores the stored color, so the Khaki press color does not stay
    ''' after a click.
    ''' </summary>
    Private Sub tbl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, lbl.MouseLeave, MyBase.MouseUp, lbl.MouseUp
        BackColor = clr
    End Sub

    Private Sub tbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, lbl.MouseDown
        BackColor = Color.Khaki
    End Sub

    ''' <summary>
    ''' Clicks that land on the label are raised as the control's own Click, which DefaultEvent
    ''' makes the designer's default handler.
    ''' </summary>
    Private Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.Click
        Me.OnClick(e)
    End Sub

End Class
