Public Class CustomDGV
    Inherits DataGridView
    ''' <summary>
    ''' Sum of all column widths, hidden ones included, recomputed on resize.
    ''' </summary>
    Private AllColumnWidth As Long

    Public Sub New()
        With Me
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .EnableHeadersVisualStyles = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .ColumnHeadersDefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(43, 87, 154)
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .BackgroundColor = Color.White
        End With
    End Sub

    ''' <summary>
    ''' Uses the same clamping as CustomDatagrid.setBaris: below 0 becomes 0 and one past the end
    ''' becomes the last row. Any exception is swallowed.
    ''' </summary>
    Public Sub setBaris(ByVal i As Integer)
        Try
            If i < 0 Then
                i = 0
            ElseIf i >= Rows.Count Then
                i = i - 1
            End If
            ClearSelection()
            CurrentCell = Rows(i).Cells(1)
            Rows(i).Selected = True
            FirstDisplayedScrollingRowIndex = i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first row whose value in column col (0 by default) equals str, but always places
    ''' the current cell in column 1. Nothing changes when no row matches.
    ''' </summary>
    Public Sub SetBarisX(ByVal str As String, Optional ByVal col As Integer = 0)
        Dim rp As Integer
        Try
            For rp = 0 To Rows.Count
                If Rows(rp).Cells(col).Value = str Then
                    ClearSelection()
                    CurrentCell = Rows(rp).Cells(1)
                    Rows(rp).Selected = True
                    FirstDisplayedScrollingRowIndex = rp
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' True at the first row whose named column equals val. False for an empty grid.
    ''' </summary>
    Public Function Check(ByVal Col As String, ByVal val As String) As Boolean
        Dim i As Integer
        For i = 0 To Rows.Count - 1
            If Not IsDBNull(Me.Item(Col, i).Value) AndAlso Me.Item(Col, i).Value = val Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Same rebinding as CustomDatagrid, except that only Integer columns get "#,##0" and right
    ''' alignment. Double columns keep the default format and alignment.
    ''' </summary>
    Private Sub CustomDatagrid_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataSourceChanged
        With Me
            .VirtualMode = IsNothing(.DataSource)
            .ReadOnly = True
            Dim i As Integer
            AllColumnWidth = 0
            .ColumnHeadersDefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .DefaultCellStyle.Font = New Font(Font.FontFamily, 10)
            .ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(43, 87, 154)
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            For i = 0 To .ColumnCount - 1
                .Columns(i).HeaderText = UCase(Replace(.Columns(i).HeaderText, "_", " "))
                If .Columns(i).ValueType Is GetType(Integer) Then
                    .Columns(i).DefaultCellStyle.Format = "#,##0"
                    .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns(i).DefaultCellStyle.Padding = New Padding(0, 0, 20, 0)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets the bound DataTable's RowFilter without catching errors. A bad expression, or a source
    ''' that is not a DataTable, raises an exception to the caller. Nothing is stored or returned.
    ''' </summary>
    Sub Filter(ByVal str)
        With DirectCast(DataSource, DataTable)
            .DefaultView.RowFilter = str
        End With
    End Sub

    ''' <summary>
    ''' Columns are sized to content, then switched to Fill only when the grid is wider than their
    ''' summed widths. The last column is never given its own mode here.
    ''' </summary>
    Private Sub CustomDatagrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        With Me
            Dim i As Integer
            AllColumnWidth = 0
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For i = 0 To .ColumnCount - 1
                ' Hidden columns count toward the sum, unlike in CustomDatagrid.
                AllColumnWidth += .Columns(i).Width
            Next
            If .Width > AllColumnWidth Then
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End If
        End With
    End Sub

    Private Sub CustomDatagrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    End Sub
End Class
