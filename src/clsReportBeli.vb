Imports System.Drawing.Printing

''' <summary>
''' Builds and prints a purchase report as a PrintDocument. Generate must run before printing or
''' previewing: it copies the printer setting into p, measures the column offsets, loads Table for
''' the chosen Mode, estimates Pages and attaches one PrintPage handler. BeginPrint then resets the
''' running state. Each PrintPage call resumes at row iKonten and sets HasMorePages when the space
''' runs out. EndPrint fills the preview's page label and page combo.
''' </summary>
Public Class clsReportBeli : Inherits PrintDocument

    ''' <summary>
    ''' Replaced by the query result on every Generate call; the PrintPage handlers read it row by
    ''' row through r.
    ''' </summary>
    Property Table As New DataTable
    ''' <summary>
    ''' Mode picks the layout: "Pengelompokan", "Penggabungan" or "Ringkas"; any other value
    ''' attaches no PrintPage handler. Filter names the grouping column with spaces in place of
    ''' underscores, and "Faktur" maps to tbPembelian.faktur.
    ''' </summary>
    Public Mode, Filter As String
    ''' <summary>
    ''' Tgl1 and Tgl2 bound the tanggal range through BetweenDate in every query and are shown in
    ''' the header through OnDate.
    ''' </summary>
    Public Tgl1, Tgl2 As DateTime

    Private WithEvents pPreview As New clsPreview
    ''' <summary>
    ''' Binds Pv.Document to this instance on every read, so the returned preview always renders
    ''' this report.
    ''' </summary>
    ReadOnly Property Preview As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    ''' <summary>
    ''' Generate copies Printer into p; all drawing and pagination read p, so Printer must be set
    ''' before Generate is called.
    ''' </summary>
    Property Printer As clsSetting.cPrinter
    Private p As clsSetting.cPrinter
    ''' <summary>
    ''' Supplies the store name, description, address, phone and logo that DrawHeader prints on
    ''' every page.
    ''' </summary>
    Private a As clsSetting.cProfil = Setting.Profil

    ''' <summary>
    ''' These are base sizes: SetFont replaces each font with the printer's family at this size plus
    ''' p.FontSize.
    ''' </summary>
    Private fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    Private fnHeader2 As New Font("Times New Roman", 8, FontStyle.Bold)
    Private fnJudul As New Font("Times New Roman", 10, FontStyle.Bold)
    Private fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Private fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Private fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    Private pen As New Pen(Brushes.Gray, 1)
    ''' <summary>
    ''' Generate measures on graphics from frmMain; each PrintPage handler replaces g with the
    ''' page's e.Graphics before drawing.
    ''' </summary>
    Private g As Graphics
    Private sf As New StringFormat
    ''' <summary>
    ''' Y is the shared vertical cursor that every Draw helper moves. The field X is read only by
    ''' DrawlineY, because DrawCenter and DrawLeft declare a local X that hides it.
    ''' </summary>
    Private X, Y As Integer
    ''' <summary>
    ''' iKonten is the row where the next PrintPage call resumes. Page is the zero-based index of
    ''' the page being drawn. Pages is the estimate from Generate and is shown in the footer as
    ''' "Halaman n - Pages".
    ''' </summary>
    Private iKonten, Page, Pages As Integer
    ''' <summary>
    ''' xFilter keeps the last group label, so a group heading is drawn only when the label changes.
    ''' iFilter numbers the groups and iNum numbers the rows.
    ''' </summary>
    Private xFilter As String = ""
    Private iFilter, iNum As Integer
    ''' <summary>
    ''' Spasing is the width of "MM" and serves as the gap between a totals label and its value.
    ''' </summary>
    Private sM, Spasing As Integer

    ''' <summary>
    ''' In Pengelompokan these hold one group's subtotals and are reset when a group opens; the
    ''' fields ending in 2 are grand totals over all printed rows.
    ''' </summary>
    Private Total, Qty, Potongan, Modal As Double
    Private Total2, Qty2, Potongan2, Modal2 As Double

    ''' <summary>
    ''' Except ColNo, these are distances from the right margin, each built by adding a sample width
    ''' to the one before. For example, ColDisc is ColQty plus the width of "99.999". DrawRight
    ''' subtracts the distance, so larger values sit further left. ColNo is the left indent of the
    ''' description column.
    ''' </summary>
    Private ColNo, ColDes, ColHarga, ColDisc, ColQty, ColModal As Integer
    Private r As DataRow

    ''' <summary>
    ''' Prepares the document for one print run. It measures the columns, runs the query for Mode,
    ''' adds up the estimated height of the whole report in Tinggi and divides it into Pages.
    ''' </summary>
    Public Sub Generate()
        PrinterSettings.PrinterName = Printer.NamaPrinter
        p = Printer
        SetFont(p.FontFamily, p.FontSize)
        ' These graphics are used only for measuring, so widths measured here may differ from the
        ' printer's graphics.
        g = frmMain.CreateGraphics

        ColNo = g.MeasureString("99.99", fnDetail).Width
        ColQty = g.MeasureString("Rp 9.999.999.999", fnDetail).Width
        ColDisc = ColQty + g.MeasureString("99.999", fnDetail).Width
        ColHarga = ColDisc + g.MeasureString("Rp 99.999.999", fnDetail).Width
        ColModal = ColHarga + g.MeasureString("Rp 9999.999.999", fnDetail).Width
        ColDes = ColModal + g.MeasureString("99.999.999", fnDetail).Width

        Dim Tinggi As Integer
        Dim Kepala As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)
        Select Case Mode
            Case "Pengelompokan"
                ' Groups by product within each Filter value and orders by the Filter column
                ' first, so rows that share a label are adjacent; the change test on xFilter
                ' relies on this. harga_pokok is a weighted unit cost: 2 units for 10000 and 3
                ' units for 18000 give 28000/5 = 5600.
                Table = db.GetDatatable("select tbPembelian.faktur,tanggal,nama_produk,kategori,sum(tbdetailBeli.total)/sum(tbdetailBeli.qty) as harga_pokok,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailBeli.total) as 'total1',operator,nama_supplier from tbPembelian,tbdetailBeli where  tbPembelian.faktur=tbdetailBeli.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by nama_produk," & IIf(Filter = "Faktur", "tbPembelian.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbPembelian.faktur", Replace(Filter, " ", "_")) & ",qty desc,nama_produk")

                ' The start value covers the store header, the title and the date line, plus room
                ' for the totals block: the Filter heading height times 4 when LevelIndex is 0,
                ' otherwise times 2.
                Tinggi = (GetHeightString(a.NamaToko, fnJudul) + _
                GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + _
                GetHeightString("M", fnDetail)) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)

                ' Marks the last row so its group's subtotal is counted once and the loop ends
                ' instead of jumping back to pAwal.
                Dim Terakhir As Boolean = False
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    Dim str As String
                    Try
                        ' Date labels are formatted as "dd MMMM yyyy". Any exception, such as a
                        ' missing column or a value that cannot convert, makes the label
                        ' "Lain-Lain".
                        str = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
                    Catch ex As Exception
                        str = "Lain-Lain"
                    End Try
                    ' The same label as the previous row means the same group, so only the row
                    ' height is added.
                    If xFilter = str Then GoTo pLanjut
                    ' The condition reduces to i = 0. The first row opens its group directly; any
                    ' later label change first counts the previous group's subtotal at ULang,
                    ' which then jumps back to pAwal.
                    If Not (i = 0 Or (i = 0 And iNum = 0)) Then GoTo ULang
pAwal:
                    xFilter = str
                    iFilter += 1
                    Y += 2
                    ' Counts the group heading and its column-header line.
                    Tinggi += GetHeightString(iFilter & ". " & str, fnHeader)
                    Tinggi += GetHeightString("M", fnHeader2, ColHarga)
pLanjut:
                    ' Uses the same indent (ColNo + 20) and right limit (ColDes) as
                    ' PrintLaporanPengelompokan, so the estimate follows the printed wrapping.
                    Tinggi += GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
                    Tinggi += 2

                    If i = Table.Rows.Count - 1 Then
                        Terakhir = True
                        GoTo ULang
                    End If
                    Continue For
' Counts the subtotal block: one line, plus a second when LevelIndex is 0.
ULang:
                    Tinggi += 2
                    Tinggi += GetHeightString(NoTitik(Total), fnHeader2)
                    If Leveling.LevelIndex = 0 Then Tinggi += GetHeightString(NoTitik(Total - Modal), fnHeader2)
                    If Not Terakhir Then GoTo pAwal
                Next
                ' Counts whole pages by repeated subtraction. Each page holds p.IH, and every
                ' further page repeats the header, so it takes p.IH less the header height.
                Pages = 1
                Do Until Tinggi <= p.IH
                    Pages += 1
                    Tinggi -= p.IH - Kepala
                Loop

                AddHandler PrintPage, AddressOf PrintLaporanPengelompokan
            Case "Penggabungan"
                ' Merges every purchase in the range by product alone, ignoring Filter, and orders
                ' by total quantity, largest first.
                Table = db.GetDatatable("select nama_produk,kategori,sum(tbdetailBeli.total)/sum(tbdetailBeli.qty) as harga_pokok,avg(potongan) as potongan,sum(qty)as qty,sum(tbdetailBeli.total) as 'total1' from tbPembelian,tbdetailBeli where  tbPembelian.faktur=tbdetailBeli.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " GROUP BY nama_produk order by qty desc,nama_produk asc")

                Tinggi = (GetHeightString(a.NamaToko, fnJudul) + _
               GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + _
               GetHeightString("M", fnDetail)) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)

                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' No group headings in this mode, so the rows use the ColNo indent without the
                    ' extra 20.
                    Tinggi += GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                Do Until Tinggi <= p.IH
                    Pages += 1
                    Tinggi -= p.IH - Kepala
                Loop

                AddHandler PrintPage, AddressOf PrintLaporanPenggabungan
            Case "Ringkas"
                ' Returns one summed row per Filter value. PrintLaporanRingkas prints that value
                ' as the row label.
                Table = db.GetDatatable("select tbPembelian.faktur,tanggal,nama_produk,kategori,sum(tbdetailBeli.total)/sum(tbdetailBeli.qty) as harga_pokok,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailBeli.total) as 'total1',operator,nama_supplier from tbPembelian,tbdetailBeli where  tbPembelian.faktur=tbdetailBeli.faktur and tanggal between " & BetweenDate(Tgl1, Tgl2) & " group by " & IIf(Filter = "Faktur", "tbPembelian.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbPembelian.faktur", Replace(Filter, " ", "_")))

                Tinggi = (GetHeightString(a.NamaToko, fnJudul) + _
                GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + _
                GetHeightString("M", fnDetail)) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)

                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' Estimates each row from the Filter value, the text that PrintLaporanRingkas
                    ' prints.
                    Tinggi += GetHeightString(r(Replace(Filter, " ", "_")), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                Do Until Tinggi <= p.IH
                    Pages += 1
                    Tinggi -= p.IH - Kepala
                Loop

                AddHandler PrintPage, AddressOf PrintLaporanRingkas
        End Select
        g.Dispose()
    End Sub

#Region "Generate"

    ''' <summary>
    ''' Word-wraps str and draws each line centred. The local X grows by the same amounts as Y, so Y
    ''' - X is the starting Y, while the field Y is left below the text.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Center

        Dim X As Integer, tmpstr, tmpstr2, s2 As String, strs() As String

        tmpstr = "" : s2 = "" : tmpstr2 = ""
        If wrap Then
            strs = str.Split(" ")
        Else
            strs = New String() {str}
        End If
        For i As Integer = 0 To strs.Count - 1
            tmpstr &= strs(i) & " "
            Dim l As SizeF = g.MeasureString(tmpstr, fn)
            ' Split count above 2 means the text holds at least two words, because the trailing
            ' space adds an empty element; a single word is never wrapped here.
            If l.Width > p.IW - iX - BatasString And tmpstr.Split(" ").Count > 2 And wrap Then
                g.DrawString(Left(tmpstr, Len(tmpstr) - 1), fn, System.Drawing.Brushes.Black, CSng(((p.W - BatasString) / 2) + iX + (p.X / 2)), CSng(Y), sf)
                tmpstr = ""
                Y += fn.Height : X += fn.Height
            ElseIf i = strs.Count - 1 Then
                g.DrawString(Left(tmpstr, Len(tmpstr) - 1), fn, System.Drawing.Brushes.Black, CSng(((p.W - BatasString) / 2) + iX + (p.X / 2)), CSng(Y), sf)

            End If
        Next
        Y += fn.Height : X += fn.Height
        Return Y - X
    End Function

    ''' <summary>
    ''' Draws words one at a time from p.X + iX and moves to a new line when the next word would
    ''' pass p.IW - iX - BatasString. It returns the starting Y and leaves the cursor below the
    ''' text, so "Y = DrawLeft(...)" keeps later columns on the same line, while a call without
    ''' assignment moves down.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer

        sf.Alignment = StringAlignment.Near

        Dim strs() As String
        Dim X As Integer, Y2 As Integer, tmpstr, s2, tmpstr2 As String

        tmpstr = "" : tmpstr2 = "" : s2 = ""
        If wrap Then
            strs = str.Split(" ")
        Else
            strs = New String() {str}
        End If

        For i As Integer = 0 To strs.Count - 1
            tmpstr &= strs(i) & " "
            Dim l As SizeF = g.MeasureString(tmpstr, fn)
            ' The overflowing word is carried to the new line: tmpstr restarts with it and X
            ' returns to the left edge.
            If l.Width > p.IW - iX - BatasString And tmpstr.Split(" ").Count > 2 And wrap Then
                tmpstr = strs(i) & " "
                X = 0
                Y += fn.Height : Y2 += fn.Height
            Else
                l = g.MeasureString(tmpstr, fn)
                ' A single word wider than the space is split by characters. The part that fits
                ' (s2) is drawn on this line and the rest (tmpstr2) goes onto the next.
                If l.Width > p.IW - iX - BatasString And wrap Then
                    s2 = "" : tmpstr2 = ""
                    For Each s As Char In tmpstr
                        Dim l2 As SizeF
                        l2 = g.MeasureString(s2, fn)
                        If l2.Width > p.IW - iX - BatasString Then
                            tmpstr2 &= s
                        Else
                            s2 &= s
                        End If
                    Next
                    g.DrawString(s2, fn, Brushes.Black, p.X + iX + X, Y, sf)
                    ' The remainder replaces the word, so the common DrawString below draws it on
                    ' the new line.
                    strs(i) = tmpstr2
                    If strs(i) <> " " Then
                        tmpstr = strs(i) & " "
                        X = 0
                        Y += fn.Height : Y2 += fn.Height
                    End If
                End If
            End If
            ' Each word is drawn separately at the running offset X, and X grows by the measured
            ' width of the word and its space.
            g.DrawString(strs(i) & " ", fn, Brushes.Black, p.X + iX + X, Y, sf)
            X += g.MeasureString(strs(i) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
        Next
        Y += fn.Height : Y2 += fn.Height
        Return Y - Y2
    End Function

    ''' <summary>
    ''' Draws one line with its right edge at p.IW + p.X - iX and returns the starting Y; wrap has
    ''' no effect, and the cursor always moves by exactly fn.Height.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True) As Integer
        sf.Alignment = StringAlignment.Far

        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)
        Y += fn.Height
        Return Y - fn.Height
    End Function

    ''' <summary>
    ''' Draws a rule across the full printable width, moves the cursor down 2 and returns the Y of
    ''' the rule.
    ''' </summary>
    Private Function Drawline() As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2
        Return Y - 2

    End Function

    Private Function DrawlineX(ByVal x1 As Integer, ByVal x2 As Integer) As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, x1, Y, x2, Y)
        Y += 2
        Return Y - 2

    End Function

    ''' <summary>
    ''' The vertical position comes from the field X, which the draw helpers do not update.
    ''' </summary>
    Private Function DrawlineY(ByVal y1 As Integer, ByVal y2 As Integer) As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, X, y1, X, y2)
        Y += 2
        Return Y - 2

    End Function

    ''' <summary>
    ''' Repeats DrawLeft's wrapping without drawing, starting from the current Y. It returns True
    ''' when the text would end at or below p.IH, compared against p.IH alone rather than p.IH +
    ''' p.Y.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Boolean

        sf.Alignment = StringAlignment.Near

        Dim strs() As String
        Dim tmpstr, s2, tmpstr2 As String, n As Integer

        tmpstr = "" : tmpstr2 = "" : s2 = "" : n = Y
        If wrap Then
            strs = str.Split(" ")
        Else
            strs = New String() {str}
        End If

        For i As Integer = 0 To strs.Count - 1
            tmpstr &= strs(i) & " "
            Dim l As SizeF = g.MeasureString(tmpstr, fn)
            If l.Width > p.IW - iX - BatasString And tmpstr.Split(" ").Count > 2 And wrap Then
                tmpstr = strs(i) & " "
                n += fn.Height
            Else
                l = g.MeasureString(tmpstr, fn)
                If l.Width > p.IW - iX - BatasString And wrap Then
                    s2 = "" : tmpstr2 = ""
                    For Each s As Char In tmpstr
                        Dim l2 As SizeF
                        l2 = g.MeasureString(s2, fn)
                        If l2.Width > p.IW - iX - BatasString Then
                            tmpstr2 &= s
                        Else
                            s2 &= s
                        End If
                    Next
                    strs(i) = tmpstr2
                    If strs(i) <> " " Then
                        tmpstr = strs(i) & " "
                        n += fn.Height
                    End If
                End If
            End If
        Next
        n += fn.Height
        If n >= p.IH Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Repeats DrawLeft's wrapping and returns the height alone, fn.Height per line. Text that
    ''' wraps to 3 lines at a font height of 14 returns 42. An empty string still counts as one
    ''' line.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near

        Dim strs() As String
        Dim Y2 As Integer, tmpstr, s2, tmpstr2 As String

        tmpstr = "" : tmpstr2 = "" : s2 = ""
        If wrap Then
            strs = str.Split(" ")
        Else
            strs = New String() {str}
        End If

        For i As Integer = 0 To strs.Count - 1
            tmpstr &= strs(i) & " "
            Dim l As SizeF = g.MeasureString(tmpstr, fn)
            If l.Width > p.IW - iX - BatasString And tmpstr.Split(" ").Count > 2 And wrap Then
                tmpstr = strs(i) & " "
                Y2 += fn.Height
            Else
                l = g.MeasureString(tmpstr, fn)
                If l.Width > p.IW - iX - BatasString And wrap Then
                    s2 = "" : tmpstr2 = ""
                    For Each s As Char In tmpstr
                        Dim l2 As SizeF
                        l2 = g.MeasureString(s2, fn)
                        If l2.Width > p.IW - iX - BatasString Then
                            tmpstr2 &= s
                        Else
                            s2 &= s
                        End If
                    Next
                    strs(i) = tmpstr2
                    If strs(i) <> " " Then
                        tmpstr = strs(i) & " "
                        Y2 += fn.Height
                    End If
                End If
            End If
        Next
        Y2 += fn.Height
        Return Y2
    End Function

    ''' <summary>
    ''' Returns a width difference as a String; callers add it to integer offsets through Visual
    ''' Basic's implicit conversion. "Total " is narrower than "Jumlah ", so adding the difference
    ''' to its DrawRight offset moves its right edge left by exactly that amount, and both labels
    ''' start at the same x.
    ''' </summary>
    Private Function GetMeasureDiff(ByVal str1 As String, ByVal str2 As String, ByVal fn As Font) As String
        Return Val(g.MeasureString(str1, fn).Width - g.MeasureString(str2, fn).Width)
    End Function

    ''' <summary>
    ''' Draws the footer first: a rule at p.IH + p.Y, the print time and "Halaman Page+1 - Pages".
    ''' It then moves Y back to p.Y for the store header, title, date range and a rule, leaving the
    ''' cursor where the rows begin.
    ''' </summary>
    Private Sub DrawHeader()
        sM = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Spasing = g.MeasureString("MM", fnDetail).Width
        pen.DashStyle = Drawing2D.DashStyle.Solid
        Y = p.IH + p.Y
        Drawline()
        Y = DrawLeft(String.Format("Laporan Pembelian {0} - Dicetak pada {1}", a.NamaToko, Now), fnKeterangan)
        DrawRight("Halaman " & Page + 1 & " - " & Pages, fnKeterangan)
        Y = p.Y
        ' The description is split on vbCr and vbLf is removed from each piece, so text using CRLF
        ' prints one line per stored line.
        Dim c As String() = a.Keterangan.Split(vbCr)
        If p.Logo Then
            ' The logo is a square whose side equals the combined height of the name, description,
            ' address and phone, and the text is shifted right by that same amount.
            Dim iX As Integer = (GetHeightString(a.NamaToko, fnJudul) + _
                GetHeightString(a.Keterangan, fnKeterangan) + _
                GetHeightString(a.Alamat, fnKeterangan) + _
                GetHeightString(a.Telepon, fnKeterangan))
            g.DrawImage(a.Logo, p.X, Y, iX, iX)
            DrawLeft(a.NamaToko, fnJudul, iX)
            For i As Integer = 0 To c.Count - 1
                DrawLeft(Replace(c(i), vbLf, ""), fnKeterangan, iX, False, 0)
            Next
            DrawLeft(a.Alamat, fnKeterangan, iX)
            DrawLeft(a.Telepon, fnKeterangan, iX)
        Else
            DrawLeft(a.NamaToko, fnJudul)
            For i As Integer = 0 To c.Count - 1
                DrawLeft(Replace(c(i), vbLf, ""), fnKeterangan)
            Next
            DrawLeft(a.Alamat, fnKeterangan)
            DrawLeft(a.Telepon, fnKeterangan)
        End If
        Y += 10
        ' Penggabungan ignores Filter, so its title leaves out the "Berdasarkan" part.
        DrawLeft("Laporan Pembelian ( " & Mode & IIf(Mode <> "Penggabungan", " Berdasarkan " & Filter, "") & " )", fnHeader)
        DrawLeft("Tanggal : " & OnDate(Tgl1, Tgl2, " - "), fnDetail)
        Drawline()
    End Sub

    ''' <summary>
    ''' Each new size builds on the current font's size, so calling SetFont again adds SizePlus
    ''' again: a font at 8 with SizePlus 1 becomes 9, then 10.
    ''' </summary>
    Public Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
        fnHeader = GetFont(FontFamily, fnHeader, SizePlus)
        fnHeader2 = GetFont(FontFamily, fnHeader2, SizePlus)
        fnJudul = GetFont(FontFamily, fnJudul, SizePlus)
        fnKeterangan = GetFont(FontFamily, fnKeterangan, SizePlus)
        fnDetail = GetFont(FontFamily, fnDetail, SizePlus)
        fnInfo = GetFont(FontFamily, fnInfo, SizePlus)
    End Sub

    Private Function GetFont(ByVal FontFamily As String, ByVal fn As System.Drawing.Font, ByVal plus As Single) As System.Drawing.Font
        Return New System.Drawing.Font(FontFamily, fn.Size + plus, fn.Style)
    End Function

#End Region

    ''' <summary>
    ''' Resets the cursor, paging, group state and totals, so every print or preview run starts
    ''' again from the first row. Reading p.Y here requires Generate to have run.
    ''' </summary>
    Private Sub clsReport_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeginPrint
        Page = 0 : iKonten = 0
        Y = p.Y
        xFilter = ""
        iFilter = 0
        Total = 0 : Qty = 0 : Potongan = 0 : Modal = 0
        Total2 = 0 : Qty2 = 0 : Potongan2 = 0 : Modal2 = 0
        iNum = 0

    End Sub

    ''' <summary>
    ''' Page ends as the zero-based index of the last page drawn, so Page + 1 is the number of pages
    ''' actually printed, not the estimate in Pages.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.EndPrint

        With pPreview
            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            'set tombol
            If Page = 0 Then .bNext.Enabled = False

            'set combo
            .cPage.Items.Clear()
            ' Fills the combo with the page numbers 1 to Page + 1.
            For i As Integer = 1 To Page + 1
                .cPage.Items.Add(i)
            Next
            .cPage.SelectedIndex = 0

            .cPage.Text = .Pv.StartPage + 1
        End With

    End Sub

    ''' <summary>
    ''' Prints the product-merged layout: one numbered row per product, then grand totals of
    ''' quantity and subtotal.
    ''' </summary>
    Private Sub PrintLaporanPenggabungan(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics

        DrawHeader()

        Y += 2

        ' All column headers share one line: every call except the last assigns the cursor back to
        ' the same Y.
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft("Nama Produk", fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, ColQty)
        DrawRight("Modal", fnHeader, ColHarga)
        Y += 2

        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)

            ' When the row's wrapped height would pass p.IH + p.Y, another page is requested and
            ' iKonten keeps i, so the next call starts with this same row.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i : Y = p.Y
                Page += 1
                Exit Sub
            Else
                iNum += 1
                ' Number, unit cost, quantity and subtotal share the line; the product name is
                ' drawn last and moves the cursor down by its wrapped height.
                Y = DrawLeft(iNum & ".", fnDetail)
                Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColHarga)
                Y = DrawRight(r("qty"), fnDetail, ColQty)
                Y = DrawRight(NoRp(r("total1")), fnDetail)
                DrawLeft(r("nama_produk"), fnDetail, ColNo, True, ColDes)
                Y += 2
                Total2 += r("total1")
                Modal2 += (r("harga_pokok") * r("qty"))
                Qty2 += r("qty")
            End If

        Next
        ' When the totals block does not fit, iKonten is set to Rows.Count, so the next page skips
        ' the row loop and prints only the totals.
        If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            ' Jumlah (total quantity) and Total (total subtotal) take two lines, each with its
            ' label, colon and value aligned by right-edge offsets.
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing)
            Y = DrawRight(":", fnHeader, (ColDisc - 5) + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader))
            Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
            DrawRight(NoTitik(Total2), fnHeader)
        End If
    End Sub

    ''' <summary>
    ''' Prints rows grouped by the Filter label: a numbered heading and column headers per group, a
    ''' subtotal after each group and grand totals at the end. The GoTo flow matches the height
    ''' estimate in Generate.
    ''' </summary>
    Private Sub PrintLaporanPengelompokan(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Dim Terakhir As Boolean = False
        For i As Integer = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)

            Dim str As String
            Try
                str = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
            Catch ex As Exception
                str = "LAIN-LAIN"
            End Try

            If xFilter = str Then GoTo pLanjut
            ' A new group opens directly at the very first row, or at the page's first row while
            ' iNum is 0; any other label change first closes the previous group at ULang.
            If Not (i = 0 Or (i = iKonten And iNum = 0)) Then GoTo ULang
pAwal:
            ' Checks for room for the heading and the column headers. On a break, iKonten keeps i
            ' and xFilter is left as it was, so the group opens on the next page.
            If p.IH + p.Y < Y + GetHeightString(Filter, fnHeader) + GetHeightString(Filter, fnHeader2) Then
                e.HasMorePages = True
                iKonten = i : Y = p.Y
                iNum = 0
                Page += 1
                Exit Sub
            Else
                xFilter = str
                iFilter += 1
                ' Only the group subtotals and row numbering restart; the grand totals keep
                ' adding.
                Total = 0
                Modal = 0
                Qty = 0
                Potongan = 0
                iNum = 0
                Y += 2
                DrawLeft(iFilter & ". " & str, fnHeader)
                Y = DrawLeft("No", fnHeader2, 20)
                Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20)
                Y = DrawRight("Subtotal", fnHeader2)
                Y = DrawRight("Qty", fnHeader2, ColQty)
                DrawRight("Modal", fnHeader2, ColHarga)
            End If

pLanjut:
            ' If a row breaks the page, xFilter already equals this label, so the next page
            ' continues the same group without a new heading.
            ' The last row needs room for its group's subtotal too: drawn and counted here, it must
            ' not be drawn and counted again on the next page.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes) + IIf(i = Table.Rows.Count - 1, 2 + GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2), 0) Then
                e.HasMorePages = True
                iKonten = i : Y = p.Y
                Page += 1
                Exit Sub
            Else
                iNum += 1
                Y = DrawLeft(iNum & ".", fnDetail, 20)
                Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColHarga)
                Y = DrawRight(r("qty"), fnDetail, ColQty)
                Y = DrawRight(NoRp(r("total1")), fnDetail)
                DrawLeft(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
                Y += 2
                Total += r("total1")
                Modal += (r("harga_pokok") * r("qty"))
                Qty += r("qty")
                Total2 += r("total1")
                Modal2 += (r("harga_pokok") * r("qty"))
                Qty2 += r("qty")

                ' The last row closes the final group through ULang, and Terakhir stops the jump
                ' back to pAwal.
                If i = Table.Rows.Count - 1 Then
                    Terakhir = True
                    GoTo ULang
                End If
            End If
            Continue For
ULang:
            ' Reserves the Filter heading height times 4 when LevelIndex is 0, otherwise times 2,
            ' before drawing the subtotal.
            If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            Else
                ' A short rule that starts ColDisc + Spasing left of the right margin and runs to
                ' it, above the subtotal.
                DrawlineX(p.IW + p.X - ColDisc - Spasing, p.IW + p.X)
                Y = DrawRight("Jumlah ", fnHeader2, ColQty + Spasing)
                Y = DrawRight(":", fnHeader2, ColQty - 5 + g.MeasureString("Rp", fnHeader2).Width)
                DrawRight(NoTitik(Qty), fnHeader2)
                Y = DrawRight("Total ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader2))
                Y = DrawRight(": Rp", fnHeader2, ColQty - 4)
                DrawRight(NoTitik(Total), fnHeader2)
            End If
            ' After a group closes because the label changed, control jumps to pAwal so the same
            ' row i opens the new group.
            If Not Terakhir Then GoTo pAwal
        Next

        ' Same reservation and fallback as the other layouts: totals that do not fit move to a
        ' page of their own.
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
    ''' Prints one row per Filter value with its quantity and subtotal; the unit-cost column appears
    ''' only when LevelIndex is 0, and the label is printed in upper case.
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
            ' Measures the label at the ColNo + 20 indent; the label itself is drawn at ColNo.
            If p.IH + p.Y < Y + GetHeightString(r(Replace(Filter, " ", "_")), fnDetail, ColNo + 20, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i : Y = p.Y
                Page += 1
                Exit Sub
            Else
                iNum += 1
                Y = DrawLeft(iNum & ".", fnDetail)
                If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
                Y = DrawRight(r("qty"), fnDetail, ColHarga)
                Y = DrawRight(NoRp(r("total1")), fnDetail)
                DrawLeft(UCase(r(Replace(Filter, " ", "_"))), fnDetail, ColNo, True, ColDes)
                Y += 2
                Total2 += r("total1")
                Modal2 += (r("harga_pokok") * r("qty"))
                Qty2 += r("qty")
            End If
        Next
        If p.IH + p.Y < Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            ' The offset is widened by the width difference between "Total Modal " and "Jumlah ",
            ' so both labels start at the same x.
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Total Modal ", "Jumlah ", fnHeader))
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)

            ' This label is followed by Total2, the sum of total1 over all rows.
            Y = DrawRight("Total Modal ", fnHeader, ColDisc + Spasing + 2)
            Y = DrawRight(": Rp", fnHeader, ColDisc - 2)
            DrawRight(NoTitik(Total2), fnHeader)
        End If

    End Sub

End Class
