Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

''' <summary>
''' Lays out the incoming-stock report as a PrintDocument. Generate must run first: it loads Table,
''' takes the printer settings into p, rebuilds the fonts, measures the column offsets, estimates
''' Pages and attaches the PrintPage handler that matches Mode. BeginPrint then resets the running
''' state. Each PrintPage call draws from row iKonten until the page is full, and EndPrint fills the
''' preview's page selector.
''' </summary>
Public Class clsReportMasuk
    Inherits PrintDocument

    Sub New()

    End Sub

    ''' <summary>
    ''' Generate replaces this with the query result, and the print handlers read its rows by index.
    ''' </summary>
    Public Property Table As New DataTable
    ''' <summary>
    ''' Mode picks the query and handler and must be "Pengelompokan", "Penggabungan" or "Ringkas".
    ''' Filter names the grouping column; in column lookups its spaces become underscores, and
    ''' "Faktur" maps to tbmasuk.faktur in SQL.
    ''' </summary>
    Public Mode, Filter As String
    ''' <summary>
    ''' These bound the tanggal range through BetweenDate and are printed in the header through
    ''' OnDate.
    ''' </summary>
    Public Tgl1, Tgl2 As Date
    Private WithEvents pPreview As New clsPreview
    ''' <summary>
    ''' Set by the caller before Generate, which copies the reference into p for all drawing
    ''' helpers.
    ''' </summary>
    Public Property Printer As clsSetting.cPrinter
    Private p As clsSetting.cPrinter
    ''' <summary>
    ''' Shop profile, read when the instance is created; it supplies the name, description, address,
    ''' phone and logo drawn by DrawHeader.
    ''' </summary>
    Private a As clsSetting.cProfil = Setting.Profil
    '==============================================================Font
    Dim fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    ''' <summary>
    ''' These defaults only carry size and style. SetFont, called from Generate, rebuilds each one
    ''' in the printer's font family.
    ''' </summary>
    Dim fnHeader2 As New Font("Times New Roman", 8, FontStyle.Bold)
    Dim fnJudul As New Font("Times New Roman", 10, FontStyle.Bold)
    Dim fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Dim fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Dim fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    '==============================================================GDI
    Dim pen As New Pen(Brushes.Gray, 1)
    ''' <summary>
    ''' Generate points this at a screen Graphics for measuring, and each PrintPage handler swaps in
    ''' e.Graphics, so every helper draws or measures on whichever surface is current.
    ''' </summary>
    Dim g As Graphics
    ''' <summary>
    ''' Shared by every draw helper; each helper sets Alignment itself before drawing, so the
    ''' alignment never carries over from a previous call.
    ''' </summary>
    Dim sf As New StringFormat
    '===========================================================
    Dim X, Y, iKonten, Page, Pages As Integer
    ''' <summary>
    ''' Group value most recently opened, compared with each row's value to detect a group change.
    ''' </summary>
    Dim xFilter As String = ""
    ''' <summary>
    ''' iFilter numbers the groups and iNum numbers rows; in grouped mode iNum restarts for each
    ''' group. sM and Spasing are measured in DrawHeader.
    ''' </summary>
    Dim iFilter, iNum, sM, Spasing As Integer
    ''' <summary>
    ''' Per-group totals, used only by the grouped layout and reset whenever a new group opens.
    ''' </summary>
    Dim Total, Qty, Potongan, Modal As Double
    ''' <summary>
    ''' Grand totals for the whole report, printed at the end.
    ''' </summary>
    Dim Total2, Qty2, Potongan2, Modal2 As Double
    ''' <summary>
    ''' Apart from ColNo, these are cumulative distances measured leftward from the printable right
    ''' edge, which is how DrawRight uses its iX argument. ColDes is the whole reserve, passed as
    ''' BatasString so that product names wrap before they reach the numeric columns.
    ''' </summary>
    Dim ColNo, ColDes, ColHarga, ColDisc, ColQty, ColModal As Integer
    ''' <summary>
    ''' Current row, shared between the loop bodies and the labels they jump to.
    ''' </summary>
    Dim r As DataRow

    ''' <summary>
    ''' Attaches this document to the preview control on every read, so the preview renders with the
    ''' current settings.
    ''' </summary>
    Public ReadOnly Property Preview As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    ''' <summary>
    ''' Turns Filter into a column name for the SQL: spaces become underscores, then everything
    ''' except ASCII letters, digits and underscores is removed. For example, "Nama Supplier" gives
    ''' "Nama_Supplier", and an empty or null Filter gives "".
    ''' </summary>
    Private Function KolomFilter() As String
        If String.IsNullOrEmpty(Filter) Then Return ""
        Return Regex.Replace(Replace(Filter, " ", "_"), "[^A-Za-z0-9_]", "")
    End Function

    Public Sub Generate()
        ' Sends output to the printer configured in the settings.
        PrinterSettings.PrinterName = Printer.NamaPrinter
        p = Printer
        ' Fonts must be final before measuring, or the column widths and height estimates would
        ' not match the printed text.
        SetFont(p.FontFamily, p.FontSize)
        ' Used only for measurement here; every PrintPage handler replaces it with the page
        ' Graphics.
        g = frmMain.CreateGraphics()

        ColNo = g.MeasureString("99.99", fnDetail).Width
        ColQty = g.MeasureString("Rp 9.999.999.999", fnDetail).Width
        ColDisc = ColQty + g.MeasureString("99.999", fnDetail).Width
        ColHarga = ColDisc + g.MeasureString("Rp 99.999.999", fnDetail).Width
        ColModal = ColHarga + g.MeasureString("Rp 9999.999.999", fnDetail).Width
        ColDes = ColModal + g.MeasureString("99.999.999", fnDetail).Width

        ' Each branch runs its query, adds up an estimated content height to set Pages, and
        ' attaches the matching PrintPage handler.
        Dim Kepala As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)
        Select Case Mode
            Case "Pengelompokan"
                ' Groups per product within each value of the filter column. harga_pokok is total
                ' divided by quantity, so 2 units for 20000 plus 3 units for 36000 gives 56000/5 =
                ' 11200. Ordering by the group column keeps each group's rows together, which the
                ' change detection in the print loop relies on.
                Table = db.GetDatatable("select tbmasuk.faktur,tanggal,nama_produk,kategori,sum(tbdetailmasuk.total)/" & _
                                        "sum(tbdetailmasuk.qty) as harga_pokok,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailmasuk.total)" & _
                                        " as 'total1',operator,nama_supplier from tbmasuk,tbdetailmasuk where  tbmasuk.faktur=tbdetailmasuk.faktur and " & _
                                        "tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by nama_produk," & _
                                        IIf(Filter = "Faktur", "tbmasuk.faktur", KolomFilter()) & _
                                        " order by " & IIf(Filter = "Faktur", "tbmasuk.faktur", KolomFilter()) & ",qty desc,nama_produk")
                ' Base height covers the shop name, three description lines, one header line and
                ' one detail line. The closing totals add four header-font lines when LevelIndex
                ' is 0, otherwise two.
                Dim iHeight As Integer = (GetHeightString(a.NamaToko, fnJudul) + (GetHeightString(a.Keterangan, fnKeterangan) * 3) + _
                                          GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)) + _
                                         (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))

                ' Set on the last row so that the final group's footer is counted once and the
                ' loop then ends.
                Dim sL As Boolean = False
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    Dim stat As String
                    Try
                        ' Date values are shown as "dd MMMM yyyy"; a missing column or a failed
                        ' conversion falls back to "Lain-Lain".
                        stat = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
                    Catch ex As Exception
                        stat = "Lain-Lain"
                    End Try
                    ' A row in the current group adds only its own height. A group change on a
                    ' later row first adds the old group's footer at GenerateD and then jumps back
                    ' to Generate2 for the new header. The first row goes straight to Generate2.
                    If xFilter = stat Then GoTo Generate1
                    If i <> 0 Then
                        If i = 0 And iNum = 0 Then GoTo Generate2
                        GoTo GenerateD
                    End If
Generate2:
                    ' These changes to xFilter, iFilter and Y happen during estimation only;
                    ' BeginPrint resets them before drawing starts.
                    xFilter = stat : iFilter += 1 : Y += 2
                    ' Height of the numbered group title, then of the column-heading row.
                    iHeight += GetHeightString(iFilter & ". " & stat, fnHeader)
                    iHeight += GetHeightString("M", fnHeader2, ColHarga)
Generate1:
                    ' Measured with the same ColNo + 20 indent and ColDes limit used when the name
                    ' is printed.
                    iHeight += GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
                    iHeight += 2
                    ' Every row except the last stops here; the last one falls through to add its
                    ' group's footer.
                    If i <> Table.Rows.Count - 1 Then Continue For
                    sL = True
GenerateD:
                    iHeight += 2
                    ' Footer estimate: one line for the totals, plus another when LevelIndex is 0.
                    iHeight += GetHeightString(NoTitik(Total), fnHeader2)
                    If Leveling.LevelIndex = 0 Then iHeight += GetHeightString(NoTitik(Total - Modal), fnHeader2)
                    ' After the footer of a finished group, go back and open the header for the
                    ' current row's group.
                    If Not sL Then GoTo Generate2
                Next
                ' Counts whole pages: each further page holds p.IH less the repeated header.
                Pages = 1
                Do While iHeight > p.IH
                    Pages += 1
                    iHeight -= p.IH - Kepala
                Loop
                AddHandler PrintPage, AddressOf PrintLaporanPengelompokan
            Case "Penggabungan"
                ' Merges every purchase in the range per product across invoices, with the largest
                ' quantities first; there are no groups, so one flat list is printed.
                Table = db.GetDatatable("select nama_produk,kategori,sum(tbdetailmasuk.total)/" & _
                                     "sum(tbdetailmasuk.qty) as harga_pokok,avg(potongan) as potongan,sum(qty)as qty,sum(tbdetailmasuk.total)" & _
                                     " as 'total1' from tbmasuk,tbdetailmasuk where  tbmasuk.faktur=tbdetailmasuk.faktur and " & _
                                     "tanggal between " & BetweenDate(Tgl1, Tgl2) & " GROUP BY nama_produk order by qty desc,nama_produk asc")

                Dim iHeight As Integer = (GetHeightString(a.NamaToko, fnJudul) + (GetHeightString(a.Keterangan, fnKeterangan) * 3) + _
                                          GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)) + _
                                         (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' Measured with the ColNo indent only, matching the flat layout.
                    iHeight += GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                Do While iHeight > p.IH
                    Pages += 1
                    iHeight -= p.IH - Kepala
                Loop
                AddHandler PrintPage, AddressOf PrintLaporanPenggabungan
            Case "Ringkas"
                ' One row per filter value with no product breakdown; harga_pokok is again the
                ' group's total divided by its quantity.
                Table = db.GetDatatable("select tbmasuk.faktur,tanggal,nama_produk,kategori,sum(tbdetailmasuk.total)/" & _
                                        "sum(tbdetailmasuk.qty) as harga_pokok,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailmasuk.total)" & _
                                        " as 'total1',operator,nama_supplier from tbmasuk,tbdetailmasuk where  tbmasuk.faktur=tbdetailmasuk.faktur and " & _
                                        "tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by " & _
                                        IIf(Filter = "Faktur", "tbmasuk.faktur", KolomFilter()) & _
                                        " order by " & IIf(Filter = "Faktur", "tbmasuk.faktur", KolomFilter()))

                Dim iHeight As Integer = (GetHeightString(a.NamaToko, fnJudul) + (GetHeightString(a.Keterangan, fnKeterangan) * 3) + _
                                          GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)) + _
                                         (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' Row height here is that of the group value, which is the text printed in
                    ' this mode.
                    iHeight += GetHeightString(r(Replace(Filter, " ", "_")), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                Do While iHeight > p.IH
                    Pages += 1
                    iHeight -= p.IH - Kepala
                Loop
                AddHandler PrintPage, AddressOf PrintLaporanRingkas
        End Select
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Centres text with word wrapping. Words accumulate until the line is wider than IW minus iX
    ''' and BatasString, and a line breaks only once it holds at least two words (the trailing space
    ''' makes Split return one extra item). Returns the Y where drawing started and leaves the field
    ''' Y below the text.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, _
                                Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Center
        Dim splt As String()
        Dim iHeight As Integer 'Temp Height
        Dim TextBawah As String = ""
        Dim HasilPisah As String = ""
        Dim DataSisa As String = ""
        If wrap Then splt = str.Split(" ") Else splt = {str}
        For i As Integer = 0 To splt.Count - 1
            TextBawah += splt(i) & " "
            Dim strL As SizeF = g.MeasureString(TextBawah, fn)
            If (strL.Width > p.IW - iX - BatasString) And (TextBawah.Split(" ").Count > 2) And wrap Then
                ' The horizontal centre shifts by iX and half of p.X, and leaves BatasString out
                ' of the width.
                g.DrawString(Left(TextBawah, Len(TextBawah) - 1), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)
                TextBawah = ""
                Y += fn.Height : iHeight += fn.Height
            ElseIf i = splt.Count - 1 Then
                g.DrawString(Left(TextBawah, Len(TextBawah) - 1), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)
            End If
        Next
        Y += fn.Height : iHeight += fn.Height
        Return Y - iHeight
    End Function

    ''' <summary>
    ''' Draws left-aligned, word by word, at a running width. When a word overflows a line that
    ''' already holds a word, it moves to the next line. A single word too wide for the space is
    ''' split by characters: the part that fits goes into DataSisa and is drawn, and the rest is
    ''' drawn on the next line. Returns the starting Y, so "Y = DrawLeft(...)" keeps the cursor on
    ''' the same line, while a bare call leaves it below the text.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, _
                              Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        Dim splt As String() 'Pemisahan String dengan spasi
        Dim iHeight, iWidth As Integer 'Temp Height
        Dim TextBawah As String = "" 'Displayed Text
        Dim HasilPisah As String = "" 'Temp For Splited String
        Dim DataSisa As String = "" 'Temp Data Again
        If wrap Then splt = str.Split(" ") Else splt = {str}
        For i As Integer = 0 To splt.Count - 1
            TextBawah += splt(i) & " "
            Dim strL As SizeF = g.MeasureString(TextBawah, fn)
            If (strL.Width > p.IW - iX - BatasString) And (TextBawah.Split(" ").Count > 2) And wrap Then
                TextBawah = splt(i) & " " : iWidth = 0
                Y += fn.Height : iHeight += fn.Height
            Else 'Kalau tidak memenuhi Kondisi di atas
                strL = g.MeasureString(TextBawah, fn)
                If strL.Width > p.IW - iX - BatasString And wrap Then
                    DataSisa = "" : HasilPisah = ""
                    For Each Huruf In TextBawah
                        Dim strPisah As SizeF = g.MeasureString(DataSisa, fn)
                        If strPisah.Width > p.IW - iX - BatasString Then
                            HasilPisah += Huruf
                        Else : DataSisa += Huruf
                        End If
                    Next
                    ' Draws the part of the word that fits, then replaces the word with its
                    ' remainder for the line below.
                    g.DrawString(DataSisa, fn, Brushes.Black, p.X + iX + iWidth, Y, sf)
                    splt(i) = HasilPisah
                    If Not splt(i) = " " Then
                        TextBawah = splt(i) & " " : iWidth = 0
                        Y += fn.Height : iHeight += fn.Height
                    End If
                End If
            End If
            ' Each word is drawn separately at the accumulated width instead of redrawing the
            ' whole line.
            g.DrawString(splt(i) & " ", fn, Brushes.Black, p.X + iX + iWidth, Y, sf)
            iWidth += g.MeasureString(splt(i) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
        Next
        Y += fn.Height : iHeight += fn.Height
        Return Y - iHeight
    End Function

    ''' <summary>
    ''' Right-aligns text so that it ends iX units left of the printable right edge (p.X + p.IW). It
    ''' never wraps, whatever the wrap argument says. Returns the starting Y, like DrawLeft.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True) As Integer
        sf.Alignment = StringAlignment.Far
        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)
        Y += fn.Height
        Return Y - fn.Height
    End Function

    ''' <summary>
    ''' Full-width rule at Y, then moves down 2 units.
    ''' </summary>
    Private Function Drawline() As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' Horizontal rule between x1 and x2 at the current Y.
    ''' </summary>
    Private Function DrawlineX(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, x1, Y, x2, Y)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' Vertical rule at the field X from y1 to y2; it still moves Y down by 2.
    ''' </summary>
    Private Function DrawlineY(ByVal y1 As Integer, ByVal y2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, X, y1, X, y2)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' Runs GetHeightString's wrapping simulation starting from the current Y and reports whether
    ''' the text's bottom would reach p.IH.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Boolean
        sf.Alignment = StringAlignment.Near
        Dim splt As String() 'Pemisahan String dengan spasi
        Dim iHeight As Integer = Y 'Temp Height
        Dim TextBawah As String = "" 'Displayed Text
        Dim HasilPisah As String = "" 'Temp For Splited String
        Dim DataSisa As String = "" 'Temp Data Again
        If wrap Then splt = str.Split(" ") Else splt = {str}
        For i As Integer = 0 To splt.Count - 1
            TextBawah += splt(i) & " "
            Dim strL As SizeF = g.MeasureString(TextBawah, fn)
            If (strL.Width > p.IW - iX - BatasString) And (TextBawah.Split(" ").Count > 2) And wrap Then
                TextBawah = splt(i) & " "
                iHeight += fn.Height
            Else 'Kalau tidak memenuhi Kondisi di atas
                strL = g.MeasureString(TextBawah, fn)
                If strL.Width > p.IW - iX - BatasString And wrap Then
                    DataSisa = "" : HasilPisah = ""
                    For Each Huruf In TextBawah
                        Dim strPisah As SizeF = g.MeasureString(DataSisa, fn)
                        If strPisah.Width > p.IW - iX - BatasString Then
                            HasilPisah += Huruf
                        Else : DataSisa += Huruf
                        End If
                    Next
                    splt(i) = HasilPisah
                    If Not splt(i) = " " Then
                        TextBawah = splt(i) & " "
                        iHeight += fn.Height
                    End If
                End If
            End If
        Next
        iHeight += fn.Height
        If iHeight >= p.IH Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Simulates DrawLeft's wrapping without drawing and returns line count × font height; a name
    ''' that wraps to two lines in a 13-unit font returns 26. The page estimates and page-break
    ''' checks depend on it, so its rules must stay in step with DrawLeft.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        Dim splt As String() 'Pemisahan String dengan spasi
        Dim iHeight As Integer 'Temp Height
        Dim TextBawah As String = "" 'Displayed Text
        Dim HasilPisah As String = "" 'Temp For Splited String
        Dim DataSisa As String = "" 'Temp Data Again
        If wrap Then splt = str.Split(" ") Else splt = {str}
        For i As Integer = 0 To splt.Count - 1
            TextBawah += splt(i) & " "
            Dim strL As SizeF = g.MeasureString(TextBawah, fn)
            If (strL.Width > p.IW - iX - BatasString) And (TextBawah.Split(" ").Count > 2) And wrap Then
                TextBawah = splt(i) & " "
                iHeight += fn.Height
            Else 'Kalau tidak memenuhi Kondisi di atas
                strL = g.MeasureString(TextBawah, fn)
                If strL.Width > p.IW - iX - BatasString And wrap Then
                    DataSisa = "" : HasilPisah = ""
                    For Each Huruf In TextBawah
                        Dim strPisah As SizeF = g.MeasureString(DataSisa, fn)
                        If strPisah.Width > p.IW - iX - BatasString Then
                            HasilPisah += Huruf
                        Else : DataSisa += Huruf
                        End If
                    Next
                    splt(i) = HasilPisah
                    If Not splt(i) = " " Then
                        TextBawah = splt(i) & " "
                        iHeight += fn.Height
                    End If
                End If
            End If
        Next
        iHeight += fn.Height
        Return iHeight
    End Function

    ''' <summary>
    ''' Width of str1 minus width of str2, returned as text and converted back when added to an
    ''' offset. If "Jumlah " measures 40 and "Total " 32, the shorter label's right edge moves 8
    ''' further left, so the two labels start at the same x.
    ''' </summary>
    Private Function GetMeasureDiff(ByVal str1 As String, ByVal str2 As String, ByVal fn As Font) As String
        Return Val(g.MeasureString(str1, fn).Width - g.MeasureString(str2, fn).Width)
    End Function

    ''' <summary>
    ''' Draws the footer first at the page bottom (rule, print stamp, page number), then the shop
    ''' block from the top, the report title and the date range. It leaves Y just below the final
    ''' rule for the page body.
    ''' </summary>
    Private Sub DrawHeader()
        sM = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Spasing = g.MeasureString("MM", fnDetail).Width
        pen.DashStyle = Drawing2D.DashStyle.Solid
        'Left
        Y = p.IH + p.Y
        Drawline()
        ' Assigning the returned Y keeps the page number on the same line as the print stamp.
        Y = DrawLeft(String.Format("Laporan Stok Masuk {0} - Dicetak pada {1}", a.NamaToko, Now), fnKeterangan)
        ' Page is zero-based, so 1 is added; the total is Generate's estimate.
        DrawRight("Halaman " & Page + 1 & " - " & Pages, fnKeterangan)
        Y = p.Y
        ' The String argument becomes a single Char, so the split is at the carriage return only;
        ' each later piece starts with a line feed, which the Replace below removes.
        Dim Keteranganx() As String = a.Keterangan.Split(vbNewLine)
        If p.Logo Then
            ' The logo is drawn as a square whose side equals the height of the text block, and
            ' the text is indented by the same amount so it sits beside the logo.
            Dim ikh As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) + GetHeightString(a.Alamat, fnKeterangan) + GetHeightString(a.Telepon, fnKeterangan)
            g.DrawImage(a.Logo, p.X, Y, ikh, ikh)
            DrawLeft(a.NamaToko, fnJudul, ikh)
            For i As Integer = 0 To Keteranganx.Count - 1
                DrawLeft(Replace(Keteranganx(i), vbLf, ""), fnKeterangan, ikh, False)
            Next i
            DrawLeft(a.Alamat, fnKeterangan, ikh)
            DrawLeft(a.Telepon, fnKeterangan, ikh)
        Else
            DrawLeft(a.NamaToko, fnJudul)
            For i As Integer = 0 To Keteranganx.Count - 1
                DrawLeft(Replace(Keteranganx(i), vbLf, ""), fnKeterangan)
            Next i
            DrawLeft(a.Alamat, fnKeterangan)
            DrawLeft(a.Telepon, fnKeterangan)
        End If
        Y += 10
        ' Penggabungan has no grouping column, so "Berdasarkan <Filter>" is left out for that
        ' mode.
        DrawLeft("Laporan Stok Masuk ( " & Mode & IIf(Not Mode = "Penggabungan", " Berdasarkan " & Filter, "") & " )", fnHeader)
        DrawLeft("Tanggal : " & OnDate(Tgl1, Tgl2, " - "), fnDetail)
        Drawline()
    End Sub

    ''' <summary>
    ''' Keeps each font's size and style but changes its family and adds SizePlus; for example,
    ''' fnDetail at 8 pt with SizePlus 1 becomes 9 pt.
    ''' </summary>
    Public Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
        fnHeader = GetFont(FontFamily, fnHeader, SizePlus)
        fnHeader2 = GetFont(FontFamily, fnHeader2, SizePlus)
        fnJudul = GetFont(FontFamily, fnJudul, SizePlus)
        fnKeterangan = GetFont(FontFamily, fnKeterangan, SizePlus)
        fnDetail = GetFont(FontFamily, fnDetail, SizePlus)
        fnInfo = GetFont(FontFamily, fnInfo, SizePlus)
    End Sub

    Private Function GetFont(ByVal FontFamily As String, ByVal fn As Font, ByVal plus As Single) As Font
        Return New Font(FontFamily, fn.Size + plus, fn.Style)
    End Function

#Region "Event"
    ''' <summary>
    ''' Runs before every print or preview pass, so a new pass starts at row 0 without doubled
    ''' totals. It also undoes the xFilter, iFilter and Y changes made by Generate's estimate.
    ''' </summary>
    Private Sub clsReport_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeginPrint
        Page = 0
        iKonten = 0
        Y = p.Y
        xFilter = ""
        iFilter = 0
        Total = 0.0
        Qty = 0.0
        Potongan = 0.0
        Modal = 0.0

        Total2 = 0.0
        Qty2 = 0.0
        Potongan2 = 0.0
        Modal2 = 0.0
        iNum = 0
    End Sub

    ''' <summary>
    ''' Uses the page count actually printed (Page + 1), not the estimate, to fill the preview's
    ''' page list and label, and disables Next when there is only one page.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.EndPrint
        With pPreview
            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            If Page = 0 Then .bNext.Enabled = False
            .cPage.Items.Clear()
            For i As Integer = 1 To Page + 1
                .cPage.Items.Add(i)
            Next i
            .cPage.SelectedIndex = 0
            .cPage.Text = .Pv.StartPage + 1
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Each call draws the header, the column headings and rows from iKonten until the next row
    ''' would not fit. It then stores that row and asks for another page. The closing totals get
    ''' their own page, with iKonten set to the row count, when they do not fit.
    ''' </summary>
    Private Sub PrintLaporanPenggabungan(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Y += 2
        ' The assigned calls keep all the headings on one line; the final unassigned DrawRight
        ' moves Y below it.
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft("Nama Produk", fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, ColQty)
        DrawRight("Modal", fnHeader, ColHarga)
        Y += 2
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            ' p.IH + p.Y is the bottom of the printable area; the row must end above it, including
            ' every wrapped line of the name.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail)
            ' Subtotal sits at the right edge, quantity ends at ColQty and unit cost at ColHarga.
            ' The name is drawn last without assignment, so Y advances by as many lines as the
            ' name needs.
            Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColHarga)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(r("nama_produk"), fnDetail, ColNo, True, ColDes)
            Y += 2
            Total2 += r("total1")
            ' Cost is rebuilt as unit cost × quantity.
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        ' Space for two header-font lines, or four when LevelIndex is 0, must remain for the
        ' totals.
        If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            ' The label's right edge sits at ColDisc + Spasing, then comes the colon, and the
            ' value is at the right edge; the unassigned value call moves down to the Total line.
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing)
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader))
            Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
            DrawRight(NoTitik(Total2), fnHeader)
        End If
    End Sub

    ''' <summary>
    ''' Grouped layout with the same jump structure as the estimate in Generate. It checks space
    ''' before a group header (Generate2), before each row (Generate1) and before a group footer
    ''' (GenerateD). On a break it stores i, and the next page re-evaluates that row against xFilter
    ''' to decide where to resume.
    ''' </summary>
    Private Sub PrintLaporanPengelompokan(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Dim sL As Boolean = False
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            Dim stat As String
            Try
                stat = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
            Catch ex As Exception
                stat = "LAIN-LAIN"
            End Try
            If xFilter = stat Then GoTo Generate1
            If i <> 0 Then
                ' On resuming at the page's first row with no row numbered yet, go straight to
                ' opening the new group.
                If i = iKonten And iNum = 0 Then GoTo Generate2
                GoTo GenerateD
            End If
Generate2:
            If p.IH + p.Y < Y + GetHeightString(Filter, fnHeader) + GetHeightString(Filter, fnHeader2) Then
                e.HasMorePages = True
                iKonten = i
                iNum = 0
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            xFilter = stat : iFilter += 1
            ' A new group restarts its totals and its row numbering at 1.
            Total = 0.0 : Modal = 0.0 : Qty = 0.0 : Potongan = 0.0
            iNum = 0 : Y += 2
            DrawLeft(iFilter & ". " & stat, fnHeader)
            ' Headings are indented 20 units so that the rows sit under the group title.
            Y = DrawLeft("No", fnHeader2, 20)
            Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20)
            Y = DrawRight("Subtotal", fnHeader2)
            Y = DrawRight("Qty", fnHeader2, ColQty)
            DrawRight("Modal", fnHeader2, ColHarga)
Generate1:
            ' The last row needs room for its group's subtotal too: drawn and counted here, it must
            ' not be drawn and counted again on the next page.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes) + IIf(i = Table.Rows.Count - 1, 2 + GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2), 0) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail, 20)
            Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColHarga)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
            Y += 2
            ' Each row adds to both its group's totals and the grand totals.
            Total += r("total1")
            Modal += r("harga_pokok") * r("qty")
            Qty += r("qty")

            Total2 += r("total1")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
            ' The last row falls through to print its group's footer; sL then stops the jump back
            ' to Generate2.
            If i <> Table.Rows.Count - 1 Then Continue For
            sL = True
GenerateD:
            If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            ' Short rule spanning only the numeric columns, from ColDisc + Spasing left of the
            ' right edge to the right edge.
            DrawlineX(p.IW + p.X - ColDisc - Spasing, p.IW + p.X)
            Y = DrawRight("Jumlah ", fnHeader2, ColQty + Spasing)
            Y = DrawRight(":", fnHeader2, ColQty - 5 + g.MeasureString("Rp", fnHeader2).Width)
            DrawRight(NoTitik(Qty), fnHeader2)
            Y = DrawRight("Total ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader2))
            Y = DrawRight(": Rp", fnHeader2, ColQty - 4)
            DrawRight(NoTitik(Total), fnHeader2)
            ' Row i belongs to the new group and has not been drawn yet, so the new header must be
            ' opened before it.
            If Not sL Then GoTo Generate2
        Next

        ' Grand totals for all groups, moved to a new page when there is not enough room.
        If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing)
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader))
            Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
            DrawRight(NoTitik(Total2), fnHeader)
        End If
    End Sub

    ''' <summary>
    ''' Summary layout with one line per group value, printed in upper case; the Modal column
    ''' appears only when LevelIndex is 0.
    ''' </summary>
    Private Sub PrintLaporanRingkas(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Y += 2
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft(Filter, fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        If Leveling.LevelIndex = 0 Then Y = DrawRight("Modal", fnHeader, ColModal)
        DrawRight("Qty", fnHeader, ColHarga)
        Y += 2
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            If p.IH + p.Y < Y + GetHeightString(r(Replace(Filter, " ", "_")), fnDetail, ColNo + 20, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail)
            ' Unit cost is printed only at LevelIndex 0, matching the optional Modal heading.
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(r("qty"), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(UCase(r(Replace(Filter, " ", "_"))), fnDetail, ColNo, True, ColDes)
            Y += 2
            Total2 += r("total1")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            ' The shorter "Jumlah " label is moved left by its width difference from "Total Modal
            ' ", so both labels start at the same x.
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Total Modal ", "Jumlah ", fnHeader))
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total Modal ", fnHeader, ColDisc + Spasing + 2)
            Y = DrawRight(": Rp", fnHeader, ColDisc - 2)
            DrawRight(NoTitik(Total2), fnHeader)
        End If
    End Sub

End Class
