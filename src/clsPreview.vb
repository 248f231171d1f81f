Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Public Class clsPreview

    Private Sub bZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bZoomIn.Click
        ' Val reads the leading number and ignores the "%", so "100%" becomes 101 and the text
        ' becomes "101%"; setting the text raises cZoom_TextChanged, which applies the new zoom.
        cZoom.Text = Val(cZoom.Text) + 1 & "%"
    End Sub

    Private Sub bZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bZoomOut.Click
        cZoom.Text = Val(cZoom.Text) - 1 & "%"
    End Sub

    Private Sub cZoom_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cZoom.DrawItem
        e.DrawBackground()
        Dim str As String = ""
        ' A negative index means there is no item to draw, so an empty string is drawn instead of
        ' indexing the list.
        If e.Index >= 0 Then str = sender.Items(e.Index).ToString
        TextRenderer.DrawText(e.Graphics, str, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.HorizontalCenter)
        e.DrawFocusRectangle()
    End Sub

    Private Sub cZoom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cZoom.TextChanged
        Try
            ' Non-numeric text gives 0, and PrintPreviewControl rejects a zoom of zero or less, so
            ' the catch resets the box to 100%.
            Pv.Zoom = Val(cZoom.Text) / 100
        Catch ex As Exception
            cZoom.Text = "100%"
            Pv.Zoom = Val(cZoom.Text) / 100
        End Try
    End Sub

    Private Sub bnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNext.Click
        ' Relies on late conversion: "2" becomes 2, then 3, and is stored back as "3", which
        ' raises tpage_TextChanged.
        cPage.Text += 1
    End Sub

    Private Sub bprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrev.Click
        cPage.Text -= 1
    End Sub

    Private Sub cPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPage.SelectedIndexChanged
        bPrev.Enabled = True
        bNext.Enabled = True

        ' With a single item, index 0 is both first and last, so both buttons end up disabled.
        If cPage.SelectedIndex = 0 Then bPrev.Enabled = False
        If cPage.SelectedIndex = cPage.Items.Count - 1 Then bNext.Enabled = False

    End Sub

    Private Sub tpage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPage.TextChanged
        Try
            ' Pages are one-based in the box but zero-based in StartPage: "3" shows index 2, and
            ' "0" or non-numeric text throws, so the box falls back to page 1.
            Pv.StartPage = cPage.Text - 1
        Catch ex As Exception
            cPage.Text = 1
        End Try
    End Sub

    Private Sub cZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cZoom.SelectedIndexChanged

    End Sub

    Private Sub bPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrint.Click
        Dim tPrintDialog As New PrintDialog
        ' Sharing the document's settings object means the printer picked in the dialog is the one
        ' Print uses.
        tPrintDialog.PrinterSettings = Pv.Document.PrinterSettings
        tPrintDialog.Document = Pv.Document
        If tPrintDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Mono's preview leaves its own preview controller on the document; printing through it
        ' would only redraw the preview, so the pages go to the printer through a standard one.
        tPrintDialog.Document.PrintController = New StandardPrintController
        CetakDokumen(tPrintDialog.Document)
    End Sub

    Private Sub bRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        ' Makes the preview lay out the document's pages again, picking up changes to its content.
        Pv.InvalidatePreview()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
