Public Class CustomDatagrid
    Inherits DataGridView
    ''' <summary>
    ''' Sum of the visible column widths, recomputed on every resize to choose between filling the
    ''' grid and sizing columns to their content.
    ''' </summary>
    Private AllColumnWidth As Long

    ''' <summary>
    ''' Keeps the last expression given to Filter so callers can read it back.
    ''' </summary>
    Public StrFilter As String
    Public Sub New()
        With Me
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .EnableHeadersVisualStyles = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .DefaultCellStyle.BackColor = Color.Gainsboro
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
    ''' Selects, focuses and scrolls to row i. A negative index becomes 0, and an index at or past
    ''' the end is reduced by one, e.g. with 5 rows i=5 becomes 4. Any exception, such as on an
    ''' empty grid, is swallowed.
    ''' </summary>
    Public Sub setBaris(ByVal i As Integer)
        Try
            If i < 0 Then
                i = 0
            ElseIf i >= Rows.Count Then
                i = i - 1
            End If
            ClearSelection()
            ' Setting CurrentCell to column 1 moves the focus there, so the grid needs at least
            ' two columns.
            CurrentCell = Rows(i).Cells(1)
            Rows(i).Selected = True
            ' Makes the chosen row the top visible row.
            FirstDisplayedScrollingRowIndex = i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the first row whose column 0 value equals str, the same way setBaris does, and stops
    ''' there. When no row matches, the selection is left as it was.
    ''' </summary>
    Public Sub SetBarisX(ByVal str As String)
        Dim rp As Integer
        Try
            For rp = 0 To Rows.Count
                If Rows(rp).Cells(0).Value = str Then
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
    ''' Returns True at the first row whose named column equals val, using VB's loose comparison. An
    ''' empty grid gives False.
    ''' </summary>
    Public Function Check(ByVal Col As String, ByVal val As String) As Boolean
        Dim i As Integer
        For i = 0 To Rows.Count - 1
            If Not IsDBNull(Me.Item(Col, i).Value) AndAlso Me.Item(Col, i).Value = val Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Runs on every rebinding. The grid becomes read-only, and virtual mode is on only while there
    ''' is no data source. Headers get underscores replaced by spaces and are upper-cased, e.g.
    ''' "nama_barang" becomes "NAMA BARANG".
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
                If .Columns(i).ValueType Is GetType(Integer) Or .Columns(i).ValueType Is GetType(Double) Then
                    ' The "#,##0" format shows Integer and Double values as whole numbers with the
                    ' culture's group separator, e.g. 1234567 as 1,234,567. Doubles are rounded
                    ' only for display.
                    .Columns(i).DefaultCellStyle.Format = "#,##0"
                    .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' The 20-pixel right padding keeps right-aligned numbers away from the next
                    ' column.
                    .Columns(i).DefaultCellStyle.Padding = New Padding(0, 0, 20, 0)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Applies str as the RowFilter of the bound DataTable's default view and returns how many rows
    ''' remain visible. Because of On Error Resume Next, a bad expression or a source that is not a
    ''' DataTable raises no error.
    ''' </summary>
    Function Filter(ByVal str) As Integer
        On Error Resume Next
        With DirectCast(DataSource, DataTable)
            .DefaultView.RowFilter = str
            StrFilter = str
            Return .DefaultView.Count
        End With
    End Function

    ''' <summary>
    ''' On each resize, columns are first sized to their content and their widths summed. If the
    ''' grid is wider than that total, all columns stretch to fill it. Otherwise the last column
    ''' fills only while no horizontal scroll bar shows. Example: columns of 100 and 150 in a
    ''' 300-pixel grid sum to 250, so Fill is used.
    ''' </summary>
    Private Sub CustomDatagrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        With Me
            Dim i As Integer
            AllColumnWidth = 0
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For i = 0 To .ColumnCount - 1
                ' Hidden columns are left out of the total so they do not prevent filling.
                If .Columns(i).Visible Then
                    AllColumnWidth += .Columns(i).Width
                End If
            Next
            If .Width >= AllColumnWidth Then
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' Mono lays the columns out in Fill only at a later layout: it is done now.
                .PerformLayout()
            Else
                If Me.HorizontalScrollBar.Visible = False Then
                    Columns(Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Else
                    Columns(Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mono draws no cell text once the font is taller than the row allows (a 22 px row draws
    ''' 11 pt text, not 12 pt or the 14 pt of the cashier grids): before the grid is drawn its rows
    ''' and column headers grow to their fonts, e.g. 28 px for 14 pt.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim kepala As Integer = ColumnHeadersDefaultCellStyle.Font.Height + 6, tinggi As Integer = DefaultCellStyle.Font.Height + 6
        If ColumnHeadersHeight < kepala Then ColumnHeadersHeight = kepala
        If RowTemplate.Height < tinggi Then
            RowTemplate.Height = tinggi
            For Each r As DataGridViewRow In Rows
                r.Height = tinggi
            Next
        End If
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Mono's Fill, when set, gives hidden columns their share too, and hiding a column raises no
    ''' event nor lays the grid out: a Fill grid is laid out again when its columns' state changes,
    ''' which Mono reports as they are displayed, so only the visible columns share its width.
    ''' </summary>
    Protected Overrides Sub OnColumnStateChanged(ByVal e As DataGridViewColumnStateChangedEventArgs)
        MyBase.OnColumnStateChanged(e)
        If AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill Then PerformLayout()
    End Sub

    Private Sub CustomDatagrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    End Sub

    Private Sub CustomDatagrid_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles MyBase.Scroll
    End Sub
End Class
