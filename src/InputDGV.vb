Public Class InputDGV
    Inherits DataGridView
    ''' <summary>
    ''' The edit box of the cell currently being edited in a Double column. WithEvents hooks its
    ''' KeyPress and TextChanged only while it is set.
    ''' </summary>
    Private WithEvents IntCell As TextBox
    Public Sub New()
        With Me
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .MultiSelect = False
            .ColumnHeadersDefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(43, 87, 154)
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .BackgroundColor = Color.White
        End With
    End Sub
    ''' <summary>
    ''' Every added column, bound or not, gets an upper-cased header with underscores turned into
    ''' spaces. It also cannot be sorted by clicking its header.
    ''' </summary>
    Private Sub InputDGV_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles MyBase.ColumnAdded
        e.Column.HeaderText = UCase(Replace(e.Column.HeaderText, "_", " "))
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub
    ''' <summary>
    ''' Rebinding resets fonts and header colors and makes the columns share the full width. Unlike
    ''' the read-only grids, this grid stays editable.
    ''' </summary>
    Private Sub InputDGV_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataSourceChanged
        With Me
            .ColumnHeadersDefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .DefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(43, 87, 154)
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End With


    End Sub

    ''' <summary>
    ''' Only Double columns route their edit box through the number handlers. Other columns type
    ''' freely because IntCell was cleared when the previous edit ended.
    ''' </summary>
    Private Sub InputDGV_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles MyBase.EditingControlShowing
        If Me.Columns(CurrentCell.ColumnIndex).ValueType Is GetType(Double) Then
            IntCell = TryCast(e.Control, TextBox)
        End If

    End Sub

    ''' <summary>
    ''' Fires only while IntCell holds the edit box of a Double column.
    ''' </summary>
    Private Sub cel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IntCell.KeyPress
        KeyPressNumber(sender, e)
    End Sub

    Private Sub cel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntCell.TextChanged
        TextNumberChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Clearing IntCell detaches the handlers. The grid reuses the same edit box for later cells,
    ''' so without this, number filtering would carry over into text columns.
    ''' </summary>
    Private Sub dgv_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MyBase.CellEndEdit
        IntCell = Nothing
    End Sub


    Private Sub InputDGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    End Sub

    Private Sub InputDGV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter

    End Sub
End Class
