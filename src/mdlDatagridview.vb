''' <summary>
''' Holds four styling routines, each taking a grid that already has its columns and changing that
''' same grid in place; the two image styles rely on particular column positions and on a column
''' named "gambar".
''' </summary>
Module mdlDatagridview
    ''' <summary>
    ''' Needs at least six columns, with columns 0 to 3 as hidden fields, 4 and 5 as shown text, and
    ''' "gambar" as an image column; fewer columns raise ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub DGVmodelGambar1(ByVal sDgv As DataGridView)
        Dim myFont As New Font(sDgv.Font.FontFamily, 10, FontStyle.Regular)

        Dim pdg As New Padding(5, 5, 5, 5)
        ' RowTemplate only shapes rows created after this call, so call it before rows are added
        ' or bound.
        With sDgv.RowTemplate
            .DefaultCellStyle.Padding = pdg
            ' Rows are 100 pixels high so the stretched picture has room; users can't resize them
            ' because AllowUserToResizeRows is False.
            .Height = 100
            .MinimumHeight = 20
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .DefaultCellStyle.Font = myFont
        End With
        With sDgv
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Columns are picked by position here, so a change in column order in the source
            ' changes which ones get this width and the fill.
            .Columns(4).Width = 150
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .VirtualMode = True
            .RowHeadersVisible = False
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .EnableHeadersVisualStyles = False
            .AllowUserToResizeRows = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .BorderStyle = BorderStyle.None
            .BackgroundColor = Color.White
            .DefaultCellStyle.BackColor = Color.Lavender
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .ColumnHeadersDefaultCellStyle.BackColor = Color.CornflowerBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = myFont


            ' Always hides the first four columns by position, whatever their names.
            For index As Integer = 0 To 3 Step 1
                .Columns.Item(index).Visible = False
            Next
            ' The cast needs "gambar" to be a DataGridViewImageColumn. Stretch scales each picture
            ' to the cell's size inside the 5-pixel padding, without keeping its aspect ratio.
            CType(.Columns.Item("gambar"), DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Stretch

        End With
    End Sub
    Public Sub DGVmodelStandar1(ByVal sDGV As DataGridView)
        With sDGV
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .VirtualMode = True
            .RowHeadersVisible = False
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .EnableHeadersVisualStyles = False
            .AllowUserToResizeRows = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .BorderStyle = BorderStyle.FixedSingle
            .BackgroundColor = Color.White
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Header colour follows the main form's background, so the grid matches the form's
            ' theme.
            .ColumnHeadersDefaultCellStyle.BackColor = frmMain.BackColor
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White

            ' One 9-point font in the grid's own family is used for both headers and cells.
            Dim FontHead As New Font(.Font.FontFamily, 9, FontStyle.Regular)
            .ColumnHeadersDefaultCellStyle.Font = FontHead
            .DefaultCellStyle.Font = FontHead

            ' Rewrites every header: "nama_barang" becomes "NAMA BARANG". Calling it again on the
            ' same grid leaves the headers unchanged.
            For index As Integer = 0 To (.ColumnCount - 1) Step 1
                .Columns(index).HeaderText = UCase(Replace(.Columns(index).HeaderText, "_", " "))
            Next
        End With
    End Sub

    Public Sub DGVmodelStandar2(ByVal sDGV As DataGridView)
        With sDGV
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .RowHeadersVisible = False
            .EnableHeadersVisualStyles = False
            .AllowUserToResizeRows = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .BorderStyle = BorderStyle.None
            .BackgroundColor = Color.White
            .DefaultCellStyle.BackColor = Color.White
            ' Selection colours match the normal cell colours, so the selected row looks no
            ' different, though SelectionMode still tracks it.
            .DefaultCellStyle.SelectionBackColor = Color.White
            .DefaultCellStyle.SelectionForeColor = Color.Black
            ' Alternate rows use the same white as other rows, so this style has no striping.
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .ColumnHeadersDefaultCellStyle.BackColor = Color.CadetBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White

            ' Only the headers get the 10-point font; cells keep the grid's own font.
            Dim FontHead As New Font(.Font.FontFamily, 10, FontStyle.Regular)
            .ColumnHeadersDefaultCellStyle.Font = FontHead

            For index As Integer = 0 To (.ColumnCount - 1) Step 1
                .Columns(index).HeaderText = UCase(Replace(.Columns(index).HeaderText, "_", " "))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Compact picture list with 50-pixel rows and no visible headers; a column named "gambar" must
    ''' exist, and it alone is given a width.
    ''' </summary>
    Public Sub DGVmodelGambar2(ByVal sdgv As DataGridView)
        Dim pdg As New Padding(5, 5, 5, 5)
        With sdgv.RowTemplate
            .DefaultCellStyle.Padding = pdg
            .Height = 50
            .MinimumHeight = 20
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With
        With sdgv
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns("gambar").Width = 75
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .EnableHeadersVisualStyles = False
            .AllowUserToResizeRows = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToAddRows = False
            .MultiSelect = False
            .BorderStyle = BorderStyle.None
            ' The Gainsboro background and alternate rows let Lavender and Gainsboro rows
            ' alternate and blend into the empty area below the last row.
            .BackgroundColor = Color.Gainsboro
            .DefaultCellStyle.BackColor = Color.Lavender
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro
            .ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Gainsboro
        End With
    End Sub
End Module
