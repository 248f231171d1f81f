Imports System.Drawing.Printing

''' <summary>
''' Prints an outgoing-stock report in one of three layouts chosen by Mode. Generate loads
''' aggregated sales rows for the Tgl1–Tgl2 range into Table, measures column offsets, estimates the
''' page count and attaches the matching PrintPage handler. Each handler call draws one page and
''' keeps its place in class fields (the Y cursor, the iKonten row index, Page and the running
''' totals), so the next call picks up where the last stopped. BeginPrint resets that state before
''' every print run, and EndPrint fills the preview's page selector. Set Mode, Filter, the dates and
''' Printer, then call Generate once before printing, previewing or exporting, because each call
''' adds another PrintPage handler.
''' </summary>
Public Class clsReportKeluar
    Inherits PrintDocument

    ''' <summary>
    ''' Generate replaces this with the query result for the current Mode, and both the print
    ''' handlers and EksporToExcel read it.
    ''' </summary>
    Public Property Table As New DataTable
    ''' <summary>
    ''' Mode chooses the query and handler and must be "Pengelompokan", "Penggabungan" or "Ringkas";
    ''' any other value loads nothing and attaches no handler. Filter names the grouping column with
    ''' spaces standing for underscores, and "Faktur" maps to tbkeluar.faktur in SQL.
    ''' </summary>
    Public Mode, Filter As String
    ''' <summary>
    ''' Tgl1 and Tgl2 bound the tanggal filter through BetweenDate and are printed in the header
    ''' through OnDate.
    ''' </summary>
    Public Tgl1 As Date
    Public Tgl2 As Date

    Private WithEvents pPreview As New clsPreview
    ''' <summary>
    ''' Every read points the preview's Pv.Document back at this instance, so the preview always
    ''' renders the current report.
    ''' </summary>
    Public ReadOnly Property Preview() As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    ''' <summary>
    ''' Must be set before Generate, which copies it into p and takes the printer name and font
    ''' settings from it.
    ''' </summary>
    Public Property Printer() As clsSetting.cPrinter
    Private p As clsSetting.cPrinter
    Private a As clsSetting.cProfil = Setting.Profil
    ''' <summary>
    ''' Default fonts, which SetFont replaces with copies in the printer's font family, enlarged by
    ''' its size offset.
    ''' </summary>
    Private fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    Private fnHeader2 As New Font("Times New Roman", 8, FontStyle.Bold)
    Private fnJudul As New Font("Times New Roman", 10, FontStyle.Bold)
    Private fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Private fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Private fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    Private pen As New Pen(Brushes.Gray, 1)
    Private g As Graphics
    Private sf As New StringFormat
    ''' <summary>
    ''' Y is the vertical drawing cursor shared by every draw helper, and each helper moves it down
    ''' past what it drew.
    ''' </summary>
    Private X As Integer
    Private Y As Integer
    ''' <summary>
    ''' iKonten is the index of the first row the next PrintPage call will draw, saved whenever a
    ''' page breaks.
    ''' </summary>
    Private iKonten As Integer
    ''' <summary>
    ''' Page is zero-based and counts pages actually printed. Pages is only the estimate from
    ''' Generate, shown in the footer as "Halaman n - Pages".
    ''' </summary>
    Private Page As Integer
    Private Pages As Integer
    ''' <summary>
    ''' In the grouped layout, xFilter holds the group value currently being printed and iFilter
    ''' numbers the groups.
    ''' </summary>
    Private xFilter As String = ""
    Private iFilter As Integer
    ''' <summary>
    ''' iNum is the row number, restarted per group in the grouped layout. DrawHeader measures sM
    ''' and Spasing on every page.
    ''' </summary>
    Private iNum, sM, Spasing As Integer
    ''' <summary>
    ''' The unsuffixed sums belong to the current group and are reset at each new group. The
    ''' 2-suffixed sums cover the whole report. Modal sums harga_pokok × qty.
    ''' </summary>
    Private Total, Qty, Potongan, Modal As Double
    Private Total2, Qty2, Potongan2, Modal2 As Double
    ''' <summary>
    ''' Offsets are measured inward from the right margin and add up as columns go left, e.g.
    ''' ColDisc is ColQty plus the width of "99.999". ColNo is the left indent of the name column,
    ''' and ColDes is passed as the wrap limit so names stay clear of the number columns.
    ''' </summary>
    Private ColNo, ColDes, ColHarga, ColDisc, ColQty, ColModal As Integer
    Private r As DataRow

    Public Sub Generate()
        PrinterSettings.PrinterName = Printer.NamaPrinter
        p = Printer
        SetFont(p.FontFamily, p.FontSize)
        ' No print Graphics exists before printing starts, so widths and heights here are measured
        ' on the main form's Graphics. GetHeightString reads g, so it must be set before the
        ' estimates below.
        g = frmMain.CreateGraphics
        ColNo = g.MeasureString("99.99", fnDetail).Width
        ColQty = g.MeasureString("Rp 9.999.999.999", fnDetail).Width
        ColDisc = ColQty + g.MeasureString("99.999", fnDetail).Width
        ColHarga = ColDisc + g.MeasureString("Rp 99.999.999", fnDetail).Width
        ColModal = ColHarga + g.MeasureString("Rp 9999.999.999", fnDetail).Width
        ColDes = ColModal + g.MeasureString("99.999.999", fnDetail).Width
        Dim Kepala As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail)
        Select Case Mode
            Case "Pengelompokan"
                ' Returns one row per product within each group value. harga_pokok is (sum of
                ' total − sum of laba) / sum of qty and harga_jual is sum of total / sum of qty,
                ' e.g. total 300000, laba 60000, qty 3 gives 80000 and 100000. Sorting by the
                ' group column first keeps each group's rows contiguous, which the handler needs
                ' to spot group changes.
                Table = db.GetDatatable("select tbkeluar.faktur,tanggal,nama_produk,kategori,((sum(tbdetailkeluar.total)-sum(tbdetailkeluar.laba))/sum(tbdetailkeluar.QTY)) as harga_pokok,(sum(tbdetailkeluar.total)/sum(tbdetailkeluar.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailkeluar.total) as 'total1',@prd:=id_produk AS 'id_produk',(SELECT nama_supplier FROM tbproduk where id_produk=@prd and status='aktif' LIMIT 1 ) AS 'nama_supplier',operator,nama_customer " & _
                                        "from tbkeluar,tbdetailkeluar where  tbkeluar.faktur=tbdetailkeluar.faktur and tanggal between " + BetweenDate(Tgl1, Tgl2) + " group by nama_produk," & IIf(Filter = "Faktur", "tbkeluar.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbkeluar.faktur", Replace(Filter, " ", "_")) & ",qty desc,nama_produk")
                ' Starting height: shop title, three description lines, column header, one detail
                ' line, plus a summary block of four lines when LevelIndex is 0 (with Modal and
                ' Laba) or two lines otherwise.
                Dim tinggi As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)
                Dim end_line As Boolean = False
                ' Mirrors the GoTo flow of PrintLaporanPengelompokan to add up heights. A row in
                ' the same group goes straight to its row height. The first row adds a group
                ' header. A later row that starts a new group first adds the previous group's
                ' footer at Check_continues_page, then jumps back to add the new header.
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    Dim nfilter As String
                    Try
                        ' Date group values are formatted as "dd MMMM yyyy". Any exception while
                        ' reading or formatting the column puts the row under "Lain-Lain".
                        nfilter = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
                    Catch ex As Exception
                        nfilter = "Lain-Lain"
                    End Try
                    If xFilter = nfilter Then GoTo Print_Filter
                    If i = 0 Or (i = 0 And iNum = 0) Then
Jump_New_Page:
                        xFilter = nfilter
                        iFilter += 1
                        Y += 2
                        tinggi += GetHeightString(iFilter & ". " & nfilter, fnHeader)
                        tinggi += GetHeightString("M", fnHeader2, ColHarga)
Print_Filter:
                    Else
                        GoTo Check_continues_page
                    End If
                    tinggi += GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
                    tinggi += 2
                    ' Only the last row sets end_line, so its group footer is counted before the
                    ' loop is left. Every other row continues with the next one.
                    If i = Table.Rows.Count - 1 Then end_line = True Else GoTo Loops
Check_continues_page:
                    tinggi += 2
                    tinggi += GetHeightString(NoTitik(Total), fnHeader2)
                    If Leveling.LevelIndex = 0 Then
                        tinggi += GetHeightString(NoTitik(Total - Modal), fnHeader2)
                    End If
                    If end_line Then GoTo Check_continue_high
                    GoTo Jump_New_Page
Loops:
                Next
Check_continue_high:
                '* Jika Lebih Dari Satu Halaman *'
                Pages = 1
                ' Counts how many pages the total takes; each further page holds p.IH less the
                ' repeated header.
                Do Until tinggi <= p.IH
                    tinggi -= p.IH - Kepala
                    Pages += 1
                Loop
                '* End *'
                AddHandler PrintPage, AddressOf PrintLaporanPengelompokan

            Case "Penggabungan"
                ' One row per product over the whole range with no grouping column, largest
                ' quantity first and then by name.
                Table = db.GetDatatable("select nama_produk,kategori,((sum(tbdetailkeluar.total)-sum(tbdetailkeluar.laba))/sum(tbdetailkeluar.QTY)) as harga_pokok,(sum(tbdetailkeluar.total)/sum(tbdetailkeluar.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty)as qty,sum(tbdetailkeluar.total) as 'total1' " & _
                                        "from tbkeluar,tbdetailkeluar where  tbkeluar.faktur=tbdetailkeluar.faktur and tanggal between " + BetweenDate(Tgl1, Tgl2) + " GROUP BY nama_produk order by qty desc,nama_produk asc")
                Dim tinggi As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' A row's height is taken as the height of its wrapped product name, the only
                    ' cell that wraps.
                    tinggi += GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes)
                Next

                '* Jika Lebih Dari Satu Halaman *'
                Pages = 1
                Do Until tinggi <= p.IH
                    tinggi -= p.IH - Kepala
                    Pages += 1
                Loop
                '* End *'

                AddHandler PrintPage, AddressOf PrintLaporanPenggabungan

            Case "Ringkas"
                ' One row per group value, with quantities and totals summed over all products in
                ' it. The non-aggregated columns come from one row of that group.
                Table = db.GetDatatable("select tbkeluar.faktur,tanggal,nama_produk,kategori,((sum(tbdetailkeluar.total)-sum(tbdetailkeluar.laba))/sum(tbdetailkeluar.QTY)) as harga_pokok,(sum(tbdetailkeluar.total)/sum(tbdetailkeluar.QTY)) as harga_jual,avg(potongan) as potongan,sum(qty) as qty,sum(tbdetailkeluar.total) as 'total1',@prd:=id_produk AS 'id_produk',(SELECT nama_supplier FROM tbproduk where id_produk=@prd  and  status='aktif' LIMIT 1 ) AS 'nama_supplier',operator,nama_customer " & _
                                        "from tbkeluar,tbdetailkeluar where  tbkeluar.faktur=tbdetailkeluar.faktur and tanggal between " + BetweenDate(Tgl1, Tgl2) + " group by " & IIf(Filter = "Faktur", "tbkeluar.faktur", Replace(Filter, " ", "_")) & " order by " & IIf(Filter = "Faktur", "tbkeluar.faktur", Replace(Filter, " ", "_")))
                Dim tinggi As Integer = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) * 3 + GetHeightString("M", fnHeader) + GetHeightString("M", fnDetail) + GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)
                For i As Integer = 0 To Table.Rows.Count - 1
                    r = Table.Rows(i)
                    ' Each row's height is the height of its wrapped group value, which is the row
                    ' label in this layout.
                    tinggi += GetHeightString(IIf(IsDBNull(r(Replace(Filter, " ", "_"))), "LAIN-LAIN", r(Replace(Filter, " ", "_"))), fnDetail, ColNo, True, ColDes)
                Next
                Pages = 1
                Do Until tinggi <= p.IH
                    tinggi -= p.IH - Kepala
                    Pages += 1
                Loop
                AddHandler PrintPage, AddressOf PrintLaporanRingkas

        End Select
        g.Dispose()
    End Sub

#Region "Fungsi"
    ''' <summary>
    ''' Draws word-wrapped text centred between the margins and returns Y as it was before the call.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Center
        Dim space As String() : If wrap Then space = str.Split(New Char() {" "}) Else space = New String() {str}
        Dim tsr, tpr, tempstr As String : tsr = "" : tpr = "" : tempstr = ""
        Dim tinggi As Integer
        Dim i As Integer
        For i = 0 To space.Count - 1
            tsr = tsr & space(i) & " "
            ' The test needs at least two words: "a b " splits into three parts, while a single
            ' word "a " splits into two. A lone overlong word is therefore never broken. A flushed
            ' line includes the word that overflowed.
            If (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And tsr.Split(New Char() {" "}).Count > 2 And wrap Then
                g.DrawString(Microsoft.VisualBasic.Left(tsr, Len(tsr) - 1), fn, Brushes.Black, (p.W - BatasString) / 2 + iX + p.X / 2, Y, sf)
                tsr = ""
                Y += fn.Height
                tinggi += fn.Height
            Else
                If i = space.Count - 1 Then g.DrawString(Microsoft.VisualBasic.Left(tsr, Len(tsr) - 1), fn, Brushes.Black, (p.W - BatasString) / 2 + iX + p.X / 2, Y, sf)
            End If
        Next
        Y += fn.Height
        tinggi += fn.Height
        Return Y - tinggi
    End Function

    ''' <summary>
    ''' Draws text word by word from the left at offset iX, wrapping at p.IW − iX − BatasString, and
    ''' returns Y as it was before the call. Callers write Y = DrawLeft(...) to keep later cells on
    ''' the same row, or drop the result to move below the text.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        Dim space As String() : If wrap Then space = str.Split(New Char() {" "}) Else space = New String() {str}
        Dim tsr, tpr, tempstr As String : tsr = "" : tpr = "" : tempstr = ""
        Dim tinggi, ix2 As Integer
        Dim i As Integer
        For i = 0 To space.Count - 1
            tsr = tsr & space(i) & " "
            ' A multi-word line that overflows moves to the next line, and the overflowing word
            ' starts it at x offset zero.
            If (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And tsr.Split(New Char() {" "}).Count > 2 And wrap Then
                tsr = space(i) & " "
                ix2 = 0
                Y += fn.Height
                tinggi += fn.Height
            ElseIf (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And wrap Then
                Dim ktk As Char
                tpr = "" : tempstr = ""
                For Each ktk In tsr
                    If g.MeasureString(tpr, fn).Width > p.IW - iX - BatasString Then tempstr = tempstr & ktk Else tpr = tpr & ktk
                Next
                g.DrawString(tpr, fn, Brushes.Black, p.X + iX + ix2, Y, sf)
                space(i) = tempstr
                ' The remainder keeps the trailing space from tsr. When only that space
                ' overflowed, the remainder is a lone space and no new line is started.
                If space(i) <> " " Then
                    tsr = space(i) & " "
                    ix2 = 0
                    Y += fn.Height
                    tinggi += fn.Height
                End If
            End If
            ' Every word is drawn at the running x offset ix2, which then grows by the word's
            ' measured width.
            g.DrawString(space(i) & " ", fn, Brushes.Black, p.X + iX + ix2, Y, sf)
            ix2 += g.MeasureString(space(i) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
        Next
        Y += fn.Height
        tinggi += fn.Height
        Return Y - tinggi
    End Function

    ''' <summary>
    ''' Draws one unwrapped line with its right edge iX in from the right margin; the wrap argument
    ''' is ignored. It returns Y as it was before the call, so chained Y = DrawRight(...) calls stay
    ''' on one row.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True) As Integer
        sf.Alignment = StringAlignment.Far
        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)
        Y += fn.Height
        Return Y - fn.Height
    End Function

    ''' <summary>
    ''' Draws a rule across the full printable width at Y, moves down 2 and returns the Y it drew
    ''' at.
    ''' </summary>
    Private Function Drawline() As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' Same as Drawline, but only between x1 and x2.
    ''' </summary>
    Private Function DrawlineX(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, x1, Y, x2, Y)
        Y += 2
        Return Y - 2
    End Function

    Private Function DrawlineY(ByVal y1 As Integer, ByVal y2 As Integer) As Integer
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, X, y1, X, y2)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' Runs the GetHeightString wrapping from the current Y without drawing, and returns True once
    ''' the result reaches p.IH.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Boolean
        sf.Alignment = StringAlignment.Near
        Dim space As String() : If wrap Then space = str.Split(New Char() {" "}) Else space = New String() {str}
        Dim tsr, tpr, tempstr As String : tsr = "" : tpr = "" : tempstr = ""
        Dim tinggi As Integer : tinggi = Y
        Dim i As Integer
        For i = 0 To space.Count - 1
            tsr = tsr & space(i) & " "
            If (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And tsr.Split(New Char() {" "}).Count > 2 And wrap Then
                tsr = space(i) & " "
                tinggi += fn.Height
            ElseIf (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And wrap Then
                Dim ktk As Char
                tpr = "" : tempstr = ""
                For Each ktk In tsr
                    If g.MeasureString(tpr, fn).Width > p.IW - iX - BatasString Then tempstr = tempstr & ktk Else tpr = tpr & ktk
                Next
                space(i) = tempstr
                If space(i) <> " " Then
                    tsr = space(i) & " "
                    tinggi += fn.Height
                End If
            End If
        Next
        tinggi += fn.Height
        If tinggi >= p.IH Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Measures text with the same wrapping rules as DrawLeft, without drawing, and returns its
    ''' height as lines × fn.Height. Generate and the handlers both rely on this to predict what
    ''' DrawLeft will use, so the two must stay in step.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        ' With wrap False the text counts as one line whatever its width.
        Dim space As String() : If wrap Then space = str.Split(New Char() {" "}) Else space = New String() {str}
        Dim tsr, tpr, tempstr As String : tsr = "" : tpr = "" : tempstr = ""
        Dim tinggi As Integer
        Dim i As Integer
        For i = 0 To space.Count - 1
            tsr = tsr & space(i) & " "
            If (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And tsr.Split(New Char() {" "}).Count > 2 And wrap Then
                tsr = space(i) & " "
                tinggi += fn.Height
            ElseIf (g.MeasureString(tsr, fn).Width > p.IW - iX - BatasString) And wrap Then
                Dim ktk As Char
                tpr = "" : tempstr = ""
                For Each ktk In tsr
                    If g.MeasureString(tpr, fn).Width > p.IW - iX - BatasString Then tempstr = tempstr & ktk Else tpr = tpr & ktk
                Next
                space(i) = tempstr
                If space(i) <> " " Then
                    tsr = space(i) & " "
                    tinggi += fn.Height
                End If
            End If
        Next
        tinggi += fn.Height
        Return tinggi
    End Function

    ''' <summary>
    ''' Returns how much wider str1 is than str2. Adding this to a right-aligned label's offset
    ''' moves the shorter label left so that its start lines up with the longer one's. The String
    ''' result is converted back to a number when it is added.
    ''' </summary>
    Private Function GetMeasureDiff(ByVal str1 As String, ByVal str2 As String, ByVal fn As Font) As String
        Return Val(g.MeasureString(str1, fn).Width - g.MeasureString(str2, fn).Width)
    End Function

    ''' <summary>
    ''' Draws the page footer first, at the fixed position p.IH + p.Y, then resets Y to p.Y and
    ''' draws the shop header and report title from the top.
    ''' </summary>
    Private Sub DrawHeader()
        sM = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Spasing = g.MeasureString("MM", fnDetail).Width
        pen.DashStyle = Drawing2D.DashStyle.Solid
        Y = p.IH + p.Y
        Drawline()
        Y = DrawLeft(String.Format("Laporan Stok Keluar {0} - Dicetak pada {1}", a.NamaToko, Now), fnKeterangan)
        ' Page is zero-based, so Page + 1 is shown as the current page number.
        DrawRight("Halaman " & Page + 1 & " - " & Pages, fnKeterangan)

        Y = p.Y
        Dim ktr As String = a.Keterangan
        ' The vbCrLf string becomes a single Char, its first character, so lines split at CR. The
        ' LF left at the start of each following piece is removed below.
        Dim buffer() As String = ktr.Split(New Char() {vbCrLf})
        Dim tinggi As Integer
        Dim i As Integer

        ' The logo is drawn square, sized to the combined height of the header text, and the text
        ' is indented by that same amount so it sits beside the logo.
        If p.Logo = True Then
            tinggi = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) + GetHeightString(a.Alamat, fnKeterangan) + GetHeightString(a.Telepon, fnKeterangan)
            g.DrawImage(a.Logo, p.X, Y, tinggi, tinggi)
            DrawLeft(a.NamaToko, fnJudul, tinggi)
            For i = 0 To buffer.Count - 1
                DrawLeft(Replace(buffer(i), vbLf, ""), fnKeterangan, tinggi, False)
            Next
            DrawLeft(a.Alamat, fnKeterangan, tinggi)
            DrawLeft(a.Telepon, fnKeterangan, tinggi)
        Else
            DrawLeft(a.NamaToko, fnJudul)
            For i = 0 To buffer.Count - 1
                DrawLeft(Replace(buffer(i), vbLf, ""), fnKeterangan)
            Next
            DrawLeft(a.Alamat, fnKeterangan)
            DrawLeft(a.Telepon, fnKeterangan)
        End If

        Y += 10
        ' Adds "Berdasarkan <Filter>" to the title in every mode except Penggabungan.
        DrawLeft("Laporan Stok Keluar ( " & Mode & IIf(Mode <> "Penggabungan", " Berdasarkan " & Filter, "") & " )", fnHeader)
        DrawLeft("Tanggal : " + OnDate(Tgl1, Tgl2, " - "), fnDetail)
        Drawline()
    End Sub
#End Region

#Region "Pengaturana dan Setellan"
    '// Penyetelan ukuran font '//
    Public Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
        ' Every call adds SizePlus to the current sizes, so the offset piles up. With SizePlus 1,
        ' two calls turn the 9-point header into 11 points.
        fnHeader = GetFont(FontFamily, fnHeader, SizePlus)
        fnHeader2 = GetFont(FontFamily, fnHeader2, SizePlus)
        fnJudul = GetFont(FontFamily, fnJudul, SizePlus)
        fnKeterangan = GetFont(FontFamily, fnKeterangan, SizePlus)
        fnDetail = GetFont(FontFamily, fnDetail, SizePlus)
        fnInfo = GetFont(FontFamily, fnInfo, SizePlus)
    End Sub
    ''' <summary>
    ''' Keeps the style and adds plus to the existing size, in the new family.
    ''' </summary>
    Private Function GetFont(ByVal FontFamily As String, ByVal fn As Font, ByVal plus As Single) As Font
        Return New Font(FontFamily, fn.Size + plus, fn.Style)
    End Function
#End Region

#Region "Event Sistem"
    ''' <summary>
    ''' Resets the paging cursor, the group state and all totals before every print run, so
    ''' previewing and then printing both start from the first row. p must already be set, which
    ''' Generate does.
    ''' </summary>
    Private Sub clsReport_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Me.BeginPrint
        Page = 0
        iKonten = 0 'Buat ngecek Page berikutnya mau nyetak row ke berapa
        Y = p.Y 'Y selalu di reset diawal sesuai dengan masukan dari  user
        ' Clearing xFilter makes the first row of the grouped layout open a new group.
        xFilter = "" : iFilter = 0
        Total = 0 : Qty = 0 : Potongan = 0 : Modal = 0
        Total2 = 0 : Qty2 = 0 : Potongan2 = 0 : Modal2 = 0
        iNum = 0
    End Sub

    ''' <summary>
    ''' After the last page, Page holds that page's zero-based index, so Page + 1 is the page count.
    ''' The selector is filled with 1 to that count, and the next button is disabled for a single
    ''' page.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Me.EndPrint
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
    ''' Merged layout: one numbered row per product. It draws rows from iKonten until one would
    ''' cross p.IH + p.Y, then asks for another page, and ends with grand totals.
    ''' </summary>
    Private Sub PrintLaporanPenggabungan(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Y += 2
        ' Column headings share one row because each call but the last assigns Y back to the row's
        ' top.
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft("Nama Produk", fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, ColQty)
        Y = DrawRight("@Disc.", fnHeader, ColDisc)
        If Leveling.LevelIndex = 0 Then Y = DrawRight("Modal", fnHeader, ColModal)
        DrawRight("Harga Jual", fnHeader, ColHarga)
        Y += 2
        'new' page
        Dim i As Integer
        For i = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            ' Before drawing, the row's wrapped name height is checked against the bottom limit.
            ' If it does not fit, this row is saved as the restart point and the next page redraws
            ' the header and continues from it.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            ' iNum is not reset between pages, so numbering continues across page breaks.
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            ' The product name is drawn last and its result is not assigned, so Y moves below
            ' however many lines the name wrapped to.
            DrawLeft(r("nama_produk"), fnDetail, ColNo, True, ColDes)
            Y += 2
            '/////////hitung subservis, subtotal, subqty///////
            Total2 += r("total1")
            Potongan2 += r("potongan")
            ' Cost is unit cost times quantity, e.g. 80000 × 3 = 240000, and Laba is later printed
            ' as Total2 − Modal2.
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        ' Asks for room for 4 summary lines with Modal and Laba, otherwise 2. If they do not fit,
        ' iKonten is set past the last row, so the next page skips the row loop and prints only
        ' the header and the totals.
        If p.IH + p.Y < (Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1
        Else
            Y += 5
            Drawline()
            ' Each label and its colon keep Y on the same row, and the value call advances it.
            ' GetMeasureDiff lines up the label starts under "Jumlah ".
            Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing)
            Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString("Rp", fnHeader).Width)
            DrawRight(NoTitik(Qty2), fnHeader)
            Y = DrawRight("Total ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader))
            Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
            DrawRight(NoTitik(Total2), fnHeader)
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Modal ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Laba ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Total2 - Modal2), fnHeader)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grouped layout: rows are printed under a numbered heading for each group value, each group
    ''' closes with its own subtotals, and grand totals come last. GoTo labels tie these steps
    ''' together.
    ''' </summary>
    Private Sub PrintLaporanPengelompokan(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        g = e.Graphics 'Klw g=e.Graphics, GetHeightString membutuhkan 'g' tdk bisa menggunakan 'e.graphics' di tiap2 print...
        DrawHeader()
        Dim nfilter As String
        Dim end_line As Boolean = False
        Dim ii As Integer
        For ii = iKonten To Table.Rows.Count - 1
            r = Table.Rows(ii)
            Try
                nfilter = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
            Catch ex As Exception
                nfilter = "LAIN-LAIN"
            End Try
            ' Rows in the current group skip the heading and go straight to the row drawing after
            ' Print_Filter.
            If xFilter = nfilter Then GoTo Print_Filter
            ' The heading branch is taken on the very first row, or on the first row of a page
            ' when iNum is 0. Any other change of group value first goes to Check_continues_page
            ' to close the previous group.
            If ii = 0 Or (ii = iKonten And iNum = 0) Then                        '///If ii lewat (<>) dari  'iKonten'  biar printnya gak ngacak
Jump_New_Page:
                ' A group heading with its column heading must fit together. Otherwise the page
                ' ends and this row becomes the restart point.
                If p.IH + p.Y < (Y + GetHeightString(Filter, fnHeader) + GetHeightString(Filter, fnHeader2)) Then
                    e.HasMorePages = True
                    ' iNum 0 closes the previous group: the next page opens this one without
                    ' printing that group's subtotal again.
                    iKonten = ii : iNum = 0
                    Y = p.Y
                    Page += 1
                    Exit Sub
                End If
                xFilter = nfilter
                iFilter += 1
                ' Per-group sums and numbering restart here. The 2-suffixed grand totals carry on.
                Total = 0 : Modal = 0 : Qty = 0 : Potongan = 0
                iNum = 0
                Y += 2
                DrawLeft(iFilter & ". " & nfilter, fnHeader)
                Y = DrawLeft("No", fnHeader2, 20)
                Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20)
                Y = DrawRight("Subtotal", fnHeader2)
                Y = DrawRight("Qty", fnHeader2, ColQty)
                Y = DrawRight("@Disc.", fnHeader2, ColDisc)
                If Leveling.LevelIndex = 0 Then Y = DrawRight("Modal", fnHeader2, ColModal)
                DrawRight("Harga Jual", fnHeader2, ColHarga)
Print_Filter:
            Else
                GoTo Check_continues_page
            End If
            ' Same row-fit check as the merged layout, but measured at the grouped indent of ColNo
            ' + 20.
            ' The last row needs room for its group's subtotal too: drawn and counted here, it must
            ' not be drawn and counted again on the next page.
            If p.IH + p.Y < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes) + IIf(ii = Table.Rows.Count - 1, 2 + GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2), 0) Then
                e.HasMorePages = True
                iKonten = ii
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail, 20)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            Y = DrawRight(r("qty"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)
            Y += 2
            '/////////hitung subservis, subtotal, subqty///////
            Total += r("total1")
            Potongan += r("potongan")
            Modal += r("harga_pokok") * r("qty")
            Qty += r("qty")
            Total2 += r("total1")
            Potongan2 += r("potongan")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
            ' After the last row, end_line is set so control falls through to close its group and
            ' then leaves for the grand summary. Other rows continue with Next.
            If ii = Table.Rows.Count - 1 Then end_line = True Else GoTo Loops
Check_continues_page:
            ' The group footer needs 4 lines of fnHeader2 when Modal and Laba are shown, otherwise
            ' 2. A short rule spans only the numeric columns above it.
            If p.IH + p.Y < (Y + (GetHeightString(Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2))) Then
                e.HasMorePages = True
                iKonten = ii
                Y = p.Y
                Page += 1
                Exit Sub
            Else
                DrawlineX(p.IW + p.X - ColDisc - Spasing, p.IW + p.X)
                Y = DrawRight("Jumlah ", fnHeader2, ColQty + Spasing)
                Y = DrawRight(":", fnHeader2, ColQty - 5 + g.MeasureString("Rp", fnHeader2).Width)
                DrawRight(NoTitik(Qty), fnHeader2)
                Y = DrawRight("Total ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader2))
                Y = DrawRight(": Rp", fnHeader2, ColQty - 4)
                DrawRight(NoTitik(Total), fnHeader2)
                If Leveling.LevelIndex = 0 Then
                    Y = DrawRight("Modal ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Modal ", fnHeader2))
                    Y = DrawRight(": Rp", fnHeader2, ColQty - 4)
                    DrawRight(NoTitik(Modal), fnHeader2)
                    Y = DrawRight("Laba ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Laba ", fnHeader2))
                    Y = DrawRight(": Rp", fnHeader2, ColQty - 4)
                    DrawRight(NoTitik(Total - Modal), fnHeader2)
                End If
            End If
            ' After the footer, the last row goes on to the grand summary. Any other row jumps
            ' back to open its new group and is then drawn under that group's heading.
            If end_line Then GoTo Check_continue_page
            GoTo Jump_New_Page
Loops:
        Next
Check_continue_page:
        ' The grand summary fit check and layout match the merged layout, using the 2-suffixed
        ' totals gathered across all groups.
        If p.IH + p.Y < (Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))) Then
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
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Modal ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Laba ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Total2 - Modal2), fnHeader)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Summary layout: one row per group value, labelled with that value in upper case, with the
    ''' same paging and grand totals as the merged layout.
    ''' </summary>
    Private Sub PrintLaporanRingkas(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        g = e.Graphics
        DrawHeader()
        Y += 2
        Y = DrawLeft("No", fnHeader)
        Y = DrawLeft(Filter, fnHeader, ColNo)
        Y = DrawRight("Subtotal", fnHeader)
        If Leveling.LevelIndex = 0 Then Y = DrawRight("Modal", fnHeader, ColModal)
        Y = DrawRight("Qty", fnHeader, ColQty)
        Y = DrawRight("Disc", fnHeader, ColDisc)
        DrawRight("Harga Jual", fnHeader, ColHarga)
        Y += 2
        Dim i As Integer
        For i = iKonten To Table.Rows.Count - 1
            r = Table.Rows(i)
            Dim Kelompok As String = IIf(IsDBNull(r(Replace(Filter, " ", "_"))), "LAIN-LAIN", r(Replace(Filter, " ", "_")))
            If p.IH + p.Y < Y + GetHeightString(Kelompok, fnDetail, ColNo + 20, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            iNum += 1
            Y = DrawLeft(CStr(iNum) & ".", fnDetail)
            If Leveling.LevelIndex = 0 Then Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColModal)
            Y = DrawRight(NoRp(r("harga_jual")), fnDetail, ColHarga)
            Y = DrawRight(NoRp(r("potongan")), fnDetail, ColDisc)
            ' Looking up a DataRow column by name ignores case, so "QTY" reads the qty column.
            Y = DrawRight(r("QTY"), fnDetail, ColQty)
            Y = DrawRight(NoRp(r("total1")), fnDetail)
            DrawLeft(UCase(Kelompok), fnDetail, ColNo, True, ColDes)
            Y += 2
            '/////////hitung subservis, subtotal, subqty///////
            Total2 += r("total1")
            Potongan2 += r("potongan")
            Modal2 += r("harga_pokok") * r("qty")
            Qty2 += r("qty")
        Next
        If p.IH + p.Y < (Y + (GetHeightString(Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2))) Then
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
            If Leveling.LevelIndex = 0 Then
                Y = DrawRight("Modal ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Modal ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Modal2), fnHeader)
                Y = DrawRight("Laba ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Laba ", fnHeader))
                Y = DrawRight(": Rp", fnHeader, ColDisc - 4)
                DrawRight(NoTitik(Total2 - Modal2), fnHeader)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes nama_produk, harga_jual, qty and total1 of every loaded row as an HTML table, which
    ''' spreadsheet programs open as a sheet. All three queries provide these columns, so export
    ''' works after Generate in any mode.
    ''' </summary>
    Public Sub EksporToExcel()
        Dim Buffer As String = "<table>"
        Dim i, j As Integer
        ' No heading row is written; cells follow this column order.
        Dim hdr() As String = {"nama_produk", "harga_jual", "qty", "total1"} 'buat filter data yg ingin dicetak
        For i = 0 To Table.Rows.Count - 1
            r = Table.Rows(i)
            Buffer &= "<tr>"
            For j = 0 To hdr.Count - 1
                Buffer &= "<td>" & r(hdr(j)) & "</td>"
            Next
            Buffer &= "</tr>"
        Next
        Buffer &= "</table>"
        ' False replaces the file, so it holds this report alone.
        My.Computer.FileSystem.WriteAllText("C:\Test.xls", Buffer, False)
    End Sub
End Class
