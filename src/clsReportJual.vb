''' <summary>
''' Prints a sales report as a PrintDocument. Generate loads Table (and TableSN in grouped mode),
''' estimates Pages, and attaches exactly one PrintPage handler chosen by Mode. BeginPrint resets
''' the cursor and totals. Each handler then draws from row iKonten downward on the shared Y cursor.
''' When a row does not fit, the handler stores that row in iKonten and asks for another page.
''' </summary>
Public Class clsReportJual
    Inherits System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Rows for the current Mode, filled by Generate and read by the print handlers and
    ''' EksporToExcel.
    ''' </summary>
    Public Property Table As New DataTable
    ''' <summary>
    ''' Serial-number rows, excluding those whose sn is '-'. Only the Pengelompokan branch of
    ''' Generate loads them, and rows are matched to products by id_produk.
    ''' </summary>
    Public Property TableSN As New DataTable
    ''' <summary>
    ''' Mode picks one of "Pengelompokan", "Penggabungan" or "Ringkas"; any other value attaches no
    ''' PrintPage handler. Filter is a column label: spaces become underscores to form the column
    ''' name, and "Faktur" is qualified as tbpenjualan.faktur in SQL.
    ''' </summary>
    Public Mode, Filter As String
    ''' <summary>
    ''' Inclusive date range passed to BetweenDate in every query and shown in the header through
    ''' OnDate.
    ''' </summary>
    Public Tgl1, Tgl2 As Date
    Dim WithEvents pPreview As New clsPreview

    ''' <summary>
    ''' Each read rebinds the preview control to this document, so the preview always renders the
    ''' current report.
    ''' </summary>
    Public ReadOnly Property Preview As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property
    ''' <summary>
    ''' Must be set before Generate, which copies it into p and takes the printer name from it.
    ''' </summary>
    Public Property Printer As clsSetting.cPrinter

    ''' <summary>
    ''' Layout source for all drawing: X and Y are the left and top margins, IW and IH the printable
    ''' width and height, W the width used for centring, and Logo switches the header image.
    ''' </summary>
    Private p As clsSetting.cPrinter
    ''' <summary>
    ''' Shop profile, read once when the object is created. It supplies the shop name, description,
    ''' address, phone and logo for the header.
    ''' </summary>
    Private a As clsSetting.cProfil = mdlMain.Setting.Profil
    ''' <summary>
    ''' Base fonts only. SetFont replaces them with the printer's font family and a size offset
    ''' before anything is measured.
    ''' </summary>
    Dim fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    Dim fnHeader2 As New Font("Times New Roman", 8, FontStyle.Bold)
    Dim fnJudul As New Font("Times New Roman", 10, FontStyle.Bold)
    Dim fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Dim fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Dim fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    Dim pen As New Pen(Brushes.Gray, 1)
    ''' <summary>
    ''' Shared drawing surface. In Generate it is a screen Graphics from frmMain, used only for
    ''' measuring; each PrintPage handler swaps in the page's Graphics before drawing.
    ''' </summary>
    Dim g As Graphics
    Dim sf As New StringFormat
    ''' <summary>
    ''' Y is the vertical cursor for every Draw helper. iKonten is the index of the next Table row
    ''' to print, and it carries over between pages.
    ''' </summary>
    Dim X, Y, iKonten, iSN As Integer
    ''' <summary>
    ''' Page is the zero-based page being printed. Pages is the estimate from Generate and is used
    ''' only in the footer text.
    ''' </summary>
    Dim Page, Pages As Integer
    ''' <summary>
    ''' Group value of the last group header drawn. A change in this value starts a new group.
    ''' </summary>
    Dim xFilter As String = ""
    ''' <summary>
    ''' iFilter numbers the groups and iNum numbers the rows, within a group or across the whole
    ''' report. sM and Spasing are widths measured in DrawHeader.
    ''' </summary>
    Dim iFilter, iNum, sM, Spasing As Integer
    Dim SisaSubtotal As Boolean
    ''' <summary>
    ''' Unsuffixed totals belong to the current group; totals ending in 2 are the grand totals for
    ''' the whole report.
    ''' </summary>
    Dim Total, Qty, Potongan, Modal, Total2, Qty2, Potongan2, Modal2 As Double
    Dim ColNo, ColDes, ColHarga, ColDisc, ColQty, ColModal As Integer
    Dim r As DataRow

    ''' <summary>
    ''' Generate must run once before previewing or printing. It sets the printer and fonts, loads
    ''' data for Mode, sums estimated line heights into Pages and wires the matching PrintPage
    ''' handler.
    ''' </summary>
    Public Sub Generate()
        Dim _length As String
        PrinterSettings.PrinterName = Printer.NamaPrinter
        p = Printer
        Call SetFont(p.FontFamily, p.FontSize)
        g = frmMain.CreateGraphics
        Dim _height As Integer

        ' Column offsets are measured from the right margin and accumulate leftward. Subtotal sits
        ' at 0, then Qty at ColQty, Disc at ColDisc, Harga Jual at ColHarga and Modal at ColModal.
        ' ColDes is passed as the width to leave free for the product name. Example: a subtotal
        ' sample 80 wide and a qty sample 30 wide give ColQty = 80 and ColDisc = 110.
        ColNo = g.MeasureString("99.99", fnDetail).Width
        ColQty = g.MeasureString("Rp 9.999.999.999", fnDetail).Width
        ColDisc = ColQty + g.MeasureString("99.999", fnDetail).Width
        ColHarga = ColDisc + g.MeasureString("Rp 99.999.999", fnDetail).Width
        ColModal = ColHarga + g.MeasureString("Rp 9999.999.999", fnDetail).Width
        ColDes = ColModal + g.MeasureString("99.999.999", fnDetail).Width
        Dim Kepala As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)
        Select Case Mode
            Case "Pengelompokan"

                TableSN = db.GetDatatable("select * from tbsnjual where sn<>'-' order by sn")
                ' One row per product per group value. harga_pokok is (sum total − sum laba) / sum
                ' qty and harga_jual is sum total / sum qty; e.g. total 300000, laba 60000 and qty
                ' 3 give 80000 and 100000. The supplier comes from a subquery through the @prd
                ' user variable. Rows are ordered by the group column, so equal group values are
                ' adjacent, and the group-change test relies on that.
                Table = db.GetDatatable("select tbpenjualan.faktur,tanggal,nama_produk,kategori,((sum(tbdetailjual.total)-sum(tbdetailjual.laba))/sum(tbdetailjual.QTY)) as harga_pokok,(sum(tbdetailjual.total)/sum(tbdetailjual.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailjual.total) as 'total1',@prd:=id_produk AS 'id_produk',(SELECT nama_supplier FROM tbproduk where id_produk=@prd  and status='aktif' LIMIT 1 ) AS 'nama_supplier',operator,nama_customer from tbpenjualan,tbdetailjual where  tbpenjualan.faktur=tbdetailjual.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by nama_produk," & IIf(Filter = "Faktur", "tbpenjualan.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbpenjualan.faktur", Replace(Filter, " ", "_")) & ",qty desc,nama_produk")

                ' Fixed height for the shop title, three description lines, the report title and
                ' the column heading. On top of that comes the summary block: 4 lines (Jumlah,
                ' Total, Modal, Laba) at level 0, or 2 lines otherwise.
                _height = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) +
                        GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)
                ' Marks the final row so that, after its group subtotal is counted, control does
                ' not jump back to count a new header.
                Dim Last As Boolean = False
                For i = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)

                    ' Date values become long dates, and anything else is used as text. IIf
                    ' evaluates both branches, so an exception from either branch, or from reading
                    ' the column, falls back to "Lain-Lain".
                    Try
                        _length = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
                    Catch ex As Exception
                        _length = "Lain-Lain"
                    End Try
                    ' The first row counts its group header directly. Any later change of group
                    ' first jumps to x1 to count the previous group's subtotal, and then jumps
                    ' back to x to count the new header.
                    If xFilter <> _length Then

                        If i = 0 Then

                        ElseIf i = 0 And iNum = 0 Then

                        Else
                            GoTo x1
                        End If
x:
                        xFilter = _length
                        iFilter += 1
                        Y += 2

                        _height += GetHeightString(iFilter & ". " & _length, fnHeader)
                        _height += GetHeightString("M", fnHeader2, ColHarga)


                    End If
                    ' Measured with the same offset (ColNo + 20) and width limit as
                    ' PrintLaporanPengelompokan, so the estimate follows the printed layout.
                    _height += GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
                    _height += 2
                    ' On the last row, execution falls into x1 so the final group's subtotal block
                    ' is counted too.
                    If i = Table.Rows.Count - 1 Then
                        Last = True
x1:
                        _height += 2
                        _height += GetHeightString(NoTitik(Total), fnHeader2)
                        If Leveling.LevelIndex = 0 Then
                            _height += GetHeightString(NoTitik(Total - Modal), fnHeader2)
                        End If
                        ' Reached on a group change: after the previous subtotal is counted,
                        ' control returns to count the new header. The current row is then counted
                        ' by falling through.
                        If Not Last Then
                            GoTo x
                        End If

                    End If
                Next
                ' Converts total height into pages by repeatedly removing what one further page
                ' holds: p.IH less the repeated header.
                Pages = 1
                While _height > p.IH
                    Pages += 1
                    _height -= p.IH - Kepala
                End While
                AddHandler PrintPage, AddressOf PrintLaporanPengelompokan
            Case "Penggabungan"
                ' Merges each product across the whole range, with no group column. Rows are
                ' sorted by quantity sold, largest first, then by name.
                Table = db.GetDatatable("select nama_produk,kategori,((sum(tbdetailjual.total)-sum(tbdetailjual.laba))/sum(tbdetailjual.QTY)) as harga_pokok,(sum(tbdetailjual.total)/sum(tbdetailjual.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty)as qty,sum(tbdetailjual.total) as 'total1' from tbpenjualan,tbdetailjual where  tbpenjualan.faktur=tbdetailjual.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " GROUP BY nama_produk order by qty desc,nama_produk asc")
                _height = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) +
                    GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)

                For i = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' Uses ColNo without the +20 indent, matching PrintLaporanPenggabungan.
                    _height += GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                While _height > p.IH
                    Pages += 1
                    _height -= p.IH - Kepala
                End While
                AddHandler PrintPage, AddressOf PrintLaporanPenggabungan
            Case "Ringkas"


                ' One row per group value, with the same price formulas as the grouped query but
                ' without splitting by product.
                Table = db.GetDatatable("select tbpenjualan.faktur,tanggal,nama_produk,kategori,((sum(tbdetailjual.total)-sum(tbdetailjual.laba))/sum(tbdetailjual.QTY)) as harga_pokok,(sum(tbdetailjual.total)/sum(tbdetailjual.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailjual.total) as 'total1',@prd:=id_produk AS 'id_produk',(SELECT nama_supplier FROM tbproduk where id_produk=@prd  and status='aktif' LIMIT 1 ) AS 'nama_supplier',operator,nama_customer from tbpenjualan,tbdetailjual where  tbpenjualan.faktur=tbdetailjual.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by " & IIf(Filter = "Faktur", "tbpenjualan.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbpenjualan.faktur", Replace(Filter, " ", "_")))
                _height = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) +
                     GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)

                For i = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' The group value's text takes the place of the product name when heights are
                    ' estimated.
                    _height += GetHeightString(IIf(IsDBNull(r(Replace(Filter, " ", "_"))), "LAIN-LAIN", r(Replace(Filter, " ", "_"))), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                While _height > p.IH
                    Pages += 1
                    _height -= p.IH - Kepala
                End While
                AddHandler PrintPage, AddressOf PrintLaporanRingkas
        End Select
        g.Dispose()

    End Sub
#Region "Private Method"

    ''' <summary>
    ''' Draws centred text with word wrapping and returns the Y at which drawing began. _Return
    ''' collects exactly the increments added to Y, so Y − _Return is the start position. A line is
    ''' flushed once it holds at least two words and is wider than p.IW − iX − BatasString.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        Dim _tmp, _temp, _tempStr As String
        Dim _Arr() As String, _Return As Integer

        _tmp = "" : _temp = "" : _tempStr = ""
        sf.Alignment = StringAlignment.Center
        If wrap Then _Arr = str.Split(" ") Else _Arr = New String() {str}
        For i As Integer = 0 To _Arr.Count - 1
            _tmp = _tmp + _Arr(i) + " "
            ' Splitting "a b " yields three parts because of the trailing space, so "> 2" means at
            ' least two words are buffered.
            If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And _tmp.Split(" ").Count > 2 And wrap Then
                g.DrawString(Microsoft.VisualBasic.Left(_tmp, Len(_tmp) - 1), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)

                _tmp = "" : Y += fn.Height : _Return += fn.Height
            ElseIf i = _Arr.Count - 1 Then
                g.DrawString(Microsoft.VisualBasic.Left(_tmp, Len(_tmp) - 1), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)

            End If
        Next
        Y += fn.Height : _Return += fn.Height
        Return Y - _Return

    End Function

    ''' <summary>
    ''' Draws left-aligned text one word at a time at p.X + iX + _WSpasi and returns the starting Y.
    ''' Callers write "Y = DrawLeft(...)" to keep the cursor on the same line for more columns, and
    ''' call it without assignment to move down. When a word overflows a line that already holds a
    ''' word, it starts the next line. A single over-wide word is split by characters: what fits is
    ''' drawn here and the rest carries to the next line.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        Dim _tmp As String = "", _temp As String = "" : Dim _Arr() As String, _Return, _WSpasi As Integer, _tempStr As String = ""
        sf.Alignment = StringAlignment.Near
        ' With wrap False the whole string is one item and no width check can fire.
        If wrap Then _Arr = str.Split(" ") Else _Arr = New String() {str}
        For i As Integer = 0 To _Arr.Count - 1
            _tmp += _Arr(i) + " "
            If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And _tmp.Split(" ").Count > 2 And wrap Then
                _tmp = _Arr(i) + " "
                _WSpasi = 0
                Y += fn.Height
                _Return += fn.Height

            Else
                If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And wrap Then
                    _temp = "" : _tempStr = ""
                    For Each _chr As Char In _tmp
                        If g.MeasureString(_temp, fn).Width > p.IW - iX - BatasString Then
                            _tempStr = _tempStr + _chr
                        Else
                            _temp = _temp + _chr
                        End If
                    Next
                    g.DrawString(_temp, fn, Brushes.Black, p.X + iX + _WSpasi, Y, sf)

                    _Arr(i) = _tempStr
                    If _Arr(i) <> " " Then
                        _tmp = _Arr(i) + " "
                        _WSpasi = 0
                        Y += fn.Height
                        _Return += fn.Height
                    End If

                End If
            End If
            g.DrawString(_Arr(i) + " ", fn, Brushes.Black, p.X + iX + _WSpasi, Y, sf)
            _WSpasi += g.MeasureString(_Arr(i) + " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
        Next
        Y += fn.Height
        _Return += fn.Height
        Return Y - _Return
    End Function

    ''' <summary>
    ''' Draws a single right-aligned line whose right edge is at p.IW + p.X − iX, so a larger iX
    ''' moves text left. It advances one font height and returns the starting Y, using the same
    ''' pattern as DrawLeft.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True) As Integer
        sf.Alignment = StringAlignment.Far
        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)
        Y += fn.Height
        Return Y - fn.Height
    End Function

    ''' <summary>
    ''' Draws a full-width rule at Y, moves down 2 and returns the Y of the rule.
    ''' </summary>
    Private Function Drawline() As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, p.X, Y, (p.IW) + p.X, Y) : Y += 2
        Return Y - 2
    End Function
    ''' <summary>
    ''' Draws a horizontal rule from x1 to x2 at the current Y and moves down 2.
    ''' </summary>
    Private Function DrawlineX(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, x1, Y, x2, Y) : Y += 2
        Return Y - 2
    End Function
    ''' <summary>
    ''' Draws a vertical line at the X field between y1 and y2. It still advances Y by 2.
    ''' </summary>
    Private Function DrawlineY(ByVal y1 As Integer, ByVal y2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, X, y1, X, y2) : Y += 2
        Return Y - 2
    End Function
    ''' <summary>
    ''' Runs the same wrapping steps as DrawLeft on a copy of Y without drawing. It returns True
    ''' when the text's bottom would reach p.IH.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Boolean
        Dim _tmp As String = "", _temp As String = "" : Dim _Arr() As String, _Return, _WSpasi, _Y, _X As Integer, _tempStr As String = ""
        sf.Alignment = StringAlignment.Near
        If wrap Then _Arr = str.Split(" ") Else _Arr = New String() {str}
        _Y = Y
        For i As Integer = 0 To _Arr.Count - 1
            _tmp += _Arr(i) + " "

            If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And _tmp.Split(" ").Count > 2 And wrap Then
                _tmp = _Arr(i) + " "
                _WSpasi = 0
                _Y += fn.Height
            Else
                If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And wrap Then
                    _temp = "" : _tempStr = ""
                    For Each _chr As Char In _tmp
                        If g.MeasureString(_temp, fn).Width > p.IW - iX - BatasString Then
                            _tempStr = _tempStr + _chr
                        Else
                            _temp = _temp + _chr
                        End If
                    Next

                    _Arr(i) = _tempStr
                    If _Arr(i) <> " " Then
                        _tmp = _Arr(i) + " "
                        _WSpasi = 0
                        _Y += fn.Height

                    End If

                End If

            End If

        Next

        _Y += fn.Height
        If _Y >= p.IH Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the height DrawLeft would use for the same arguments, with no drawing. The page
    ''' estimate in Generate and every fit check in the handlers rely on it, so its wrapping must
    ''' stay in step with DrawLeft. The result is never less than one line; text wrapping to 3 lines
    ''' at font height 12 returns 36.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        Dim _tmp As String = "", _temp As String = "" : Dim _Arr() As String, _Return, _WSpasi As Integer, _tempStr As String = ""
        sf.Alignment = StringAlignment.Near
        If wrap Then _Arr = str.Split(" ") Else _Arr = New String() {str}
        For i As Integer = 0 To _Arr.Count - 1
            _tmp += _Arr(i) + " "
            If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And _tmp.Split(" ").Count > 2 And wrap Then
                _tmp = _Arr(i) + " "
                _WSpasi = 0
                _Return += fn.Height
            Else
                If g.MeasureString(_tmp, fn).Width > p.IW - iX - BatasString And wrap Then
                    _temp = "" : _tempStr = ""
                    For Each _chr As Char In _tmp
                        If g.MeasureString(_temp, fn).Width > p.IW - iX - BatasString Then
                            _tempStr = _tempStr + _chr
                        Else
                            _temp = _temp + _chr
                        End If
                    Next

                    _Arr(i) = _tempStr
                    If _Arr(i) <> " " Then
                        _tmp = _Arr(i) + " "
                        _WSpasi = 0
                        _Return += fn.Height

                    End If

                End If

            End If

        Next

        _Return += fn.Height
        Return _Return
    End Function
    ''' <summary>
    ''' Returns how much wider str1 is than str2. The summary lines add it to "Jumlah"'s offset so
    ''' that the shorter labels "Total", "Modal" and "Laba" shift left by the difference and start
    ''' where "Jumlah" starts. The String result is converted back to a number when callers add it.
    ''' </summary>
    Private Function GetMeasureDiff(ByVal str1 As String, ByVal str2 As String, ByVal fn As Font) As String
        Return Val(((g.MeasureString(str1, fn)).Width - (g.MeasureString(str2, fn).Width)))
    End Function

    ''' <summary>
    ''' Draws the footer first: Y jumps to the bottom margin, a rule is drawn, and then the print
    ''' time and page text go on one line. Y then returns to the top margin for the shop block and
    ''' the report title. sM and Spasing are refreshed here because the summary offsets use Spasing.
    ''' </summary>
    Private Sub DrawHeader()
        sM = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Spasing = g.MeasureString("MM", fnDetail).Width
        pen.DashStyle = Drawing2D.DashStyle.Solid

        Y = p.IH + p.Y
        Call Drawline()

        Y = DrawLeft(String.Format("Laporan Penjualan {0} - Dicetak pada {1}", a.NamaToko, Now), fnKeterangan)
        ' Page + 1 is the page being printed; Pages is only Generate's estimate.
        Call DrawRight("Halaman " & Page + 1 & " - " & Pages, fnKeterangan)
        Y = p.Y

        ' The description is split on CR, and LF is stripped from each piece, so CRLF text prints
        ' one line per entry.
        Dim res() As String = a.Keterangan.Split(Chr(13))
        If p.Logo Then

            ' The logo is drawn square, with each side equal to the combined height of the name,
            ' description, address and phone. Text is then indented by that same amount so it sits
            ' beside the image.
            Dim _w = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) + GetHeightString(a.Alamat, fnKeterangan) + GetHeightString(a.Telepon, fnKeterangan)
            g.DrawImage(a.Logo, p.X, Y, _w, _w)
            Call DrawLeft(a.NamaToko, fnJudul, _w)

            For j As Integer = 0 To res.Count - 1
                Call DrawLeft(Replace(res(j), Chr(10), ""), fnKeterangan, _w, False)
            Next

            Call DrawLeft(a.Alamat, fnKeterangan, _w)
            Call DrawLeft(a.Telepon, fnKeterangan, _w)
        Else
            Call DrawLeft(a.NamaToko, fnJudul)
            For i As Integer = 0 To res.Count - 1
                Call DrawLeft(Replace(res(i), Chr(10), ""), fnKeterangan)
            Next
            Call DrawLeft(a.Alamat, fnKeterangan)
            Call DrawLeft(a.Telepon, fnKeterangan)
        End If
        Y += 10
        ' The Penggabungan title has no "Berdasarkan" part because that mode ignores Filter.
        Call DrawLeft("Laporan Penjualan ( " & Mode & IIf(Mode <> "Penggabungan", " Berdasarkan " & Filter, "") & " )", fnHeader)
        Call DrawLeft("Tanggal : " & OnDate(Tgl1, Tgl2, " - "), fnDetail)


        Call Drawline()
    End Sub

#End Region

#Region "Font Style"

    ''' <summary>
    ''' Each font keeps its style and gets the given family at its current size plus SizePlus. Sizes
    ''' are read from the current fonts, so each call adds SizePlus on top of the previous result.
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


#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Runs before both preview and real printing, so each pass starts at the first row, page 0,
    ''' with no group open and all totals zeroed.
    ''' </summary>
    Private Sub clsReport_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeginPrint
        Page = 0 : iKonten = 0 : Y = p.Y
        Me.xFilter = "" : Me.iFilter = 0
        Me.Total = 0 : Me.Qty = 0 : Me.Potongan = 0 : Me.Modal = 0
        Me.Total2 = 0 : Me.Qty2 = 0 : Me.Potongan2 = 0 : Me.Modal2 = 0
        iNum = 0 : SisaSubtotal = False
    End Sub

    ''' <summary>
    ''' Fills the preview's page selector from the pages actually printed (Page + 1), not from the
    ''' estimate. Next is disabled when there is only one page.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.EndPrint
        With pPreview
            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            If Page = 0 Then .bNext.Enabled = False
            .cPage.Items.Clear()
            For i As Integer = 1 To Page + 1
                .cPage.Items.Add(i)
            Next
            .cPage.SelectedIndex = 0
            .cPage.Text = .Pv.StartPage + 1
        End With
    End Sub

    ''' <summary>
    ''' Draws one page of the merged report. The column headings share one line through the "Y =
    ''' Draw..." pattern, and the final un-assigned DrawRight moves below them. Each row is
    ''' fit-checked before drawing. On overflow the row index is saved in iKonten and the handler
    ''' returns with HasMorePages set, so the next call redraws the header and resumes at that row.
    ''' </summary>
    Private Sub PrintLaporanPenggabungan(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        Call DrawHeader()

        Y += 2
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft("Nama Produk", fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, ColQty)
        Y = DrawRight("@Disc.", fnHeader, ColDisc)
        If Leveling.LevelIndex = 0 Then
            Y = DrawRight("Modal", fnHeader, ColModal)
        End If
        DrawRight("Harga Jual", fnHeader, ColHarga)
        Y += 2
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            If p.IH + p.Y < (Y + GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes)) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(r("nama_produk"), fnDetail, ColNo, True, ColDes)
            Y += 2

            ' Modal2 rebuilds total cost as unit cost × qty, e.g. 80000 × 3 = 240000. Laba is then
            ' Total2 − Modal2.
            Total2 += r("total1")
            Potongan2 += r("potongan")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        ' When the 4-line or 2-line summary does not fit, iKonten is set past the last row. The
        ' next page then skips the loop and prints only the summary.
        If p.IH + p.Y < Y + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Call Drawline()
            'SUM DATA DISINI"
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + (Me.Spasing))
            ' The colon is placed so it lines up with the ": Rp" drawn at ColDisc − 4 on the lines
            ' below. Quantity is printed without a currency prefix.
            Y = DrawRight(":", fnHeader, ColDisc - 5 + (g.MeasureString("Rp", fnHeader).Width)) : DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Total ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2), fnHeader)
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Modal ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Laba ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2 - Modal2), fnHeader)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws one page of the grouped report. For each row, a change of group value first closes the
    ''' previous group with its subtotal (at x1) and then opens a new header (at x). Each block is
    ''' fit-checked, and on overflow the handler stores the row in iKonten and ends the page. Group
    ''' totals and grand totals are accumulated side by side.
    ''' </summary>
    Private Sub PrintLaporanPengelompokan(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        Call DrawHeader()

        Dim Last As Boolean = False
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)

            Dim _length As String
            Try
                _length = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
            Catch ex As Exception
                _length = "LAIN-LAIN"
            End Try
            If SisaSubtotal Then SisaSubtotal = False : Last = True : GoTo x1

            If xFilter <> _length Then
                ' The header is opened directly for the very first row, or for the first row on a
                ' resumed page before any row of the group is numbered. Every other group change
                ' goes to x1 first.
                If i = 0 Then
                ElseIf i = iKonten And iNum = 0 Then
                Else
                    GoTo x1
                End If
x:
                ' Requires room for the group title and the column heading before a header starts.
                If p.IH + p.Y < (Y + GetHeightString(Filter, fnHeader) + GetHeightString(Filter, fnHeader2)) Then
                    e.HasMorePages = True
                    ' iNum 0 closes the previous group: the next page opens this one without
                    ' printing that group's subtotal again.
                    iKonten = i : iNum = 0
                    Y = p.Y
                    Page += 1 : Exit Sub
                End If
                xFilter = _length
                iFilter += 1

                ' Group totals and row numbering restart with each header. Grand totals keep
                ' running.
                Total = 0 : Modal = 0 : Qty = 0 : Potongan = 0 : iNum = 0
                Y += 2
                Call DrawLeft(iFilter & ". " & _length, fnHeader)
                Y = DrawLeft("No", fnHeader2, 20)
                Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20)
                Y = DrawRight("Subtotal", fnHeader2)
                Y = DrawRight("Qty", fnHeader2, ColQty)
                Y = DrawRight("@Disc.", fnHeader2, ColDisc)
                If Leveling.LevelIndex = 0 Then
                    Y = DrawRight("Modal", fnHeader2, ColModal)

                End If
                DrawRight("Harga Jual", fnHeader2, ColHarga)

            End If
            ' Rows are indented 20 beyond the header's number column, and the fit check uses the
            ' same indent and width limit.
            ' The last row needs room for its group's subtotal too: drawn and counted here, it must
            ' not be drawn and counted again on the next page.
            If p.IH + p.Y < (Y + GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)) + IIf(i = Table.Rows.Count - 1, 2 + GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2), 0) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1 : Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail, 20)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
            ' Serial numbers are matched on id_produk alone and joined with ", ". They print in
            ' the small font, indented past the "SN : " label, and take extra lines only when the
            ' product has serials.
            Dim rx() As DataRow = TableSN.Select("id_produk='" & r("id_produk") & "'")
            If rx.Count > 0 Then
                Dim _newR As String = ""

                For j As Integer = iSN To rx.Count - 1
                    If j = rx.Count - 1 Then
                        _newR &= rx(j)("sn")
                    Else
                        _newR &= rx(j)("sn") & ", "
                    End If
                Next
                Y = DrawLeft("SN : ", fnKeterangan, ColNo + 20, True, ColDes) : DrawLeft(_newR, fnKeterangan, ColNo + 20 + g.MeasureString("SN : ", fnKeterangan).Width, True, ColDes)
                Y += 2
            End If

            Y += 2

            Total += r("total1")
            Potongan += r("potongan")
            Modal += r("harga_pokok") * r("qty")
            Qty += r("qty")

            Total2 += r("total1")
            Potongan2 += r("potongan")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")


            ' The last row falls into x1 so the final group's subtotal is printed. Last keeps it
            ' from jumping back to open a header.
            If i = Table.Rows.Count - 1 Then
                Last = True
x1:
                ' Needs room for the 4-line or 2-line subtotal block. On overflow, row i is stored
                ' as the point to resume from.
                If p.IH + p.Y < (Y + GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
                    e.HasMorePages = True
                    iKonten = i : SisaSubtotal = Last
                    Y = p.Y
                    Page += 1 : Exit Sub
                End If
                ' The short rule spans only the subtotal columns, from the Disc column to the
                ' right margin.
                Call DrawlineX(p.IW + p.X - ColDisc - Me.Spasing, (p.IW + p.X))
                Y = DrawRight("Jumlah ", fnHeader2, ColQty + (Me.Spasing))
                Y = DrawRight(":", fnHeader2, ColQty - 5 + g.MeasureString("Rp", fnHeader2).Width) : DrawRight(NoTitik(Qty), fnHeader2)
                Y = DrawRight("Total ", fnHeader2, ColQty + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Total ", fnHeader2)) : Y = DrawRight(": Rp", fnHeader2, ColQty - 4) : DrawRight(NoTitik(Total), fnHeader2)

                If Leveling.LevelIndex = 0 Then
                    Y = DrawRight("Modal ", fnHeader2, ColQty + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Modal ", fnHeader2)) : Y = DrawRight(": Rp", fnHeader2, ColQty - 4) : DrawRight(NoTitik(Modal), fnHeader2)
                    Y = DrawRight("Laba ", fnHeader2, ColQty + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Laba ", fnHeader2)) : Y = DrawRight(": Rp", fnHeader2, ColQty - 4) : DrawRight(NoTitik(Total - Modal), fnHeader2)
                End If

                ' After the previous group's subtotal, control returns to x to open a header for
                ' the row that changed the group. That row is then drawn below the header.
                If Not Last Then GoTo x
            End If

        Next
        ' Grand summary, handled the same way as in the other two modes.
        If p.IH + p.Y < Y + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Call Drawline()
            'SUM DATA DISINI"
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + (Me.Spasing))
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width) : DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Total ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2), fnHeader)
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Modal ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Laba ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2 - (Modal2)), fnHeader)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws one page of the summary report, one line per group value. The heading uses Filter
    ''' itself as the column title, and each row prints the group value in upper case.
    ''' </summary>
    Private Sub PrintLaporanRingkas(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        Call DrawHeader()
        Y += 2
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft(Filter, fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        If Leveling.LevelIndex = 0 Then Y = DrawRight("Modal", fnHeader, ColModal)
        Y = DrawRight("Qty", fnHeader, ColQty)
        Y = DrawRight("Disc", fnHeader, ColDisc)
        DrawRight("Harga Jual", fnHeader, ColHarga)
        Y += 2
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            Dim Kelompok As String = IIf(IsDBNull(r(Replace(Filter, " ", "_"))), "LAIN-LAIN", r(Replace(Filter, " ", "_")))
            If p.IH + p.Y < (Y + GetHeightString(Kelompok, fnDetail, ColNo + 20, True, ColDes)) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            ' DataRow lookup by name ignores case here, so "QTY" finds the qty column.
            Y = DrawRight(r("QTY"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(UCase(Kelompok), fnDetail, ColNo, True, ColDes)
            Y += 2
            Total2 += r("total1")
            Potongan2 += r("potongan")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        If p.IH + p.Y < Y + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Call Drawline()
            'SUM DATA DISINI"
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + (Me.Spasing))
            Y = DrawRight(":", fnHeader, ColDisc - 5 + (g.MeasureString("Rp", fnHeader).Width)) : DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Total ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2), fnHeader)
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Modal ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + (Me.Spasing) + GetMeasureDiff("Jumlah ", "Laba ", fnHeader)) : Y = DrawRight(": Rp", fnHeader, ColDisc - 4) : DrawRight(NoTitik(Total2 - Modal2), fnHeader)
            End If
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Writes the name, price, quantity and total of every Table row as an HTML table, which
    ''' spreadsheet programs can open as an .xls file. Each export replaces the file, so it holds
    ''' this report alone.
    ''' </summary>
    Sub EksporToExcel()
        Dim s As String = "<table>"
        Dim list As String() = {"nama_produk", "harga_jual", "qty", "total1"}
        For i As Integer = 0 To Table.Rows.Count - 1
            r = Table.Rows(i)
            s += "<tr>"
            For j As Integer = 0 To list.Count - 1
                s &= "<td>" & r(list(j)) & "</td>"
            Next
            s += "</tr>"
        Next
        s += "</table>"
        Try
            My.Computer.FileSystem.WriteAllText("C:\Test.xls", s, False)
        Catch ex As Exception

        End Try

    End Sub

End Class
