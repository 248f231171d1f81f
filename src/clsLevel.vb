''' <summary>
''' The access rights of the logged-in level. Each right is a column of tbakses, one row a level;
''' LevelIndex is that level's tblevel.level_index, 0 being the highest.
''' </summary>
Public Class clsLevel
    Public LevelIndex As Integer
    Private Akses As DataRow

    ''' <summary>
    ''' The right named key of the logged-in level; a right or level that doesn't exist gives False.
    ''' </summary>
    Public Function Status(ByVal key As String) As Boolean
        If Akses Is Nothing OrElse Not Akses.Table.Columns.Contains(key) Then Return False
        Return Nomer(Akses(key)) <> 0
    End Function

    ''' <summary>
    ''' Fills panel with one check box a right of the named level; a change is saved to tbakses at
    ''' once. The logged-in user's own level can't be changed here.
    ''' </summary>
    Public Sub Load(ByVal panel As Control, ByVal NamaLevel As String)
        panel.Controls.Clear()
        Dim dt As DataTable = Baca("select * from tbakses where nama_level=@p0", NamaLevel)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim daftar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown}
        For Each kolom As DataColumn In dt.Columns
            If kolom.ColumnName = "nama_level" Then Continue For
            Dim cx As New CheckBox With {.Text = StrConv(Replace(kolom.ColumnName, "_", " "), VbStrConv.ProperCase),
                                         .Tag = kolom.ColumnName, .AutoSize = True,
                                         .Checked = Nomer(dt.Rows(0)(kolom)) <> 0, .Enabled = NamaLevel <> Log.Level}
            AddHandler cx.CheckedChanged, Sub(sender As Object, e As EventArgs)
                                              db.ExecuteReaderWithValues("update tbakses set `" & sender.Tag & "`=@p0 where nama_level=@p1", IIf(sender.Checked, "1", "0"), NamaLevel)
                                          End Sub
            daftar.Controls.Add(cx)
        Next
        panel.Controls.Add(daftar)
    End Sub

    ''' <summary>
    ''' Gives every level its row of rights and reads the logged-in user's level again.
    ''' </summary>
    Public Sub CekLevel()
        db.Execute("insert into tbakses (nama_level) select nama_level from tblevel where nama_level not in (select nama_level from tbakses)", True, True, True)
        Dim dt As DataTable = Baca("select level_index from tblevel where nama_level=@p0", Log.Level)
        LevelIndex = If(dt.Rows.Count > 0, Nomer(dt.Rows(0)(0)), Integer.MaxValue)
        dt = Baca("select * from tbakses where nama_level=@p0", Log.Level)
        Akses = If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
    End Sub

    Private Function Baca(ByVal query As String, ByVal nilai As String) As DataTable
        Dim dt As New DataTable
        dt.Load(db.ExecuteReaderWithValues(query, nilai))
        Return dt
    End Function
End Class
