Imports System.Windows.Forms

''' <summary>
''' Lets staff drag a borderless form by one of its controls, and hosts child forms inside a panel.
''' Call load first to bind the drag control and the form it moves; that control's mouse events then
''' shift the form. BukaForm binds a form and panel, hides other embedded forms and embeds the new
''' one. The panel's SizeChanged and the form's VisibleChanged handlers then keep it sized to the
''' panel.
''' </summary>
Public Class clsMove
    ''' <summary>
    ''' Cursor position inside the drag control at the last left-button press, in the control's own
    ''' coordinates.
    ''' </summary>
    Dim x, y As Long
    Private WithEvents ipnl As Control
    Dim iprnt As Form
    Private WithEvents mform As Form
    Private WithEvents mpanel As Control
    Public ActiveForm As Form
    Sub load(ByVal ctr As Control, ByVal prnt As Form)
        ipnl = ctr
        iprnt = prnt
    End Sub

    Private Sub ipnl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ipnl.MouseDoubleClick
        Dim ukuran As Size
        If iprnt.WindowState = FormWindowState.Maximized Then
            iprnt.Size = New Size(iprnt.Width, iprnt.Height)
        Else
        End If
    End Sub

    Private Sub clsMove_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ipnl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            x = e.X
            y = e.Y
        End If
    End Sub

    Private Sub ipnl_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ipnl.MouseMove
        Dim ukuran As Size
        If e.Button = Windows.Forms.MouseButtons.Left Then
            iprnt.Size = New Size(iprnt.Width, iprnt.Height)
            ' Shifts the form by the cursor's drift from the grab point; for example, grabbed at
            ' X=10 and now at 25, Left grows by 15.
            iprnt.Left = iprnt.Left - (x - e.X)
            iprnt.Top = iprnt.Top - (y - e.Y)
            If iprnt.WindowState = FormWindowState.Maximized Then

            End If
        End If
    End Sub

    Private Sub mpanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpanel.SizeChanged
        ' Only the latest BukaForm pair is tracked, since reassigning a WithEvents field drops the
        ' handlers of the previous panel and form.
        mform.Size = mpanel.Size
        Dim ukuran As Size
    End Sub

    Private Sub mform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mform.VisibleChanged
        If sender.visible = True Then
            mform.Size = mpanel.Size
        End If
        Dim ukuran As Size
    End Sub

    Sub BukaForm(ByVal pnl As Panel, ByVal frm As Form)
        mform = frm
        mpanel = pnl
        ActiveForm = frm
        Dim f As Form
        For Each f In Application.OpenForms
            ' Hides embedded forms, skipping any whose Name equals the Name of the panel's parent.
            If f.TopLevel = False And Not pnl.Parent.Name = f.Name Then
                f.Hide()
            End If
        Next
        With mform
            ' TopLevel must be False before a form can be added to another control's Controls
            ' collection, or Windows Forms throws.
            .TopLevel = False
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            mpanel.Controls.Add(mform)
            .Show()
        End With
    End Sub

End Class
