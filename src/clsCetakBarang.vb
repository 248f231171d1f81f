''' <summary>
''' PrintDocument subclass that draws the whole report itself. Generate picks a data query and
''' attaches one PrintPage handler chosen by Mode. BeginPrint then resets the counters, and each
''' PrintPage call draws as much as fits and stores in iKonten the row where the next page resumes.
''' </summary>
Public Class clsCetakBarang
    Inherits Printing.PrintDocument

    ''' <summary>
    ''' Product rows read by every handler except PrintHarga. Generate replaces it for the query
    ''' modes, but for "1/2/3 Kolom" and "Grid" it keeps whatever rows the caller assigned.
    ''' </summary>
    Public Property Table As New DataTable()
    ''' <summary>
    ''' Serial-number rows, looked up per product with Select on id_produk by PrintInventori and
    ''' PrintKategori.
    ''' </summary>
    Public Property TableSN As New DataTable()
    ''' <summary>
    ''' Generate uses it to choose both the query and the page handler, and it is also printed in
    ''' headers. Any mode containing "Filter" prints one point smaller.
    ''' </summary>
    Public Mode As String
    ''' <summary>
    ''' Its meaning depends on Mode: the grouping column name for "Inventaris" (spaces become
    ''' underscores), the matched value for the three Filter modes, and "name|price" for "Cetak
    ''' Harga".
    ''' </summary>
    Public Filter As String
    ''' <summary>
    ''' In the Filter modes it is spliced verbatim after the first condition, so it must be empty or
    ''' start with "and ". In the label modes Generate stores the column count here, and PrintKolom
    ''' reads it back as an Integer.
    ''' </summary>
    Public Filter2 As String

    Private WithEvents pPreview As New clsPreview
    Public ReadOnly Property Preview As clsPreview
        Get
            ' The preview control is rebound to this document on every read, so whatever Preview
            ' is shown renders this instance.
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    ''' <summary>
    ''' Must be set before Generate, which copies it into p. BeginPrint reads p, so Generate has to
    ''' run before any preview or print.
    ''' </summary>
    Public Property Printer As clsSetting.cPrinter

    Private p As clsSetting.cPrinter
    ''' <summary>
    ''' Shop profile read once when the object is created; it supplies the shop name, description,
    ''' address, phone and logo in DrawHeader.
    ''' </summary>
    Private a As clsSetting.cProfil = Setting.Profil

    ''' <summary>
    ''' Default fonts. SetFont replaces all six with the printer's family and the same sizes plus an
    ''' offset.
    ''' </summary>
    Private fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    Private fnHeader2 As New Font("Times New Roman", 8, FontStyle.Bold)
    Private fnJudul As New Font("Times New Roman", 10, FontStyle.Bold)
    Private fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Private fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Private fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    Private pen As New Pen(Brushes.Gray, 1)

    ''' <summary>
    ''' Generate sets this to the main form's graphics for measuring; each PrintPage handler then
    ''' sets it to e.Graphics, and every Draw helper paints on whatever it currently holds.
    ''' </summary>
    Private g As Graphics
    ''' <summary>
    ''' Shared by all helpers, each of which sets Alignment before drawing. DrawVLeft switches
    ''' FormatFlags to vertical and restores them afterwards.
    ''' </summary>
    Private sf As New StringFormat

    ''' <summary>
    ''' Drawing cursor; the helpers read Y as the current line and advance it.
    ''' </summary>
    Private X, Y As Integer

    ''' <summary>
    ''' Index of the first row the next PrintPage call draws; it is set just before HasMorePages is
    ''' raised.
    ''' </summary>
    Private iKonten As Integer
    ''' <summary>
    ''' Start index into a product's serial rows when PrintInventori joins them.
    ''' </summary>
    Private iSN As Integer

    ''' <summary>
    ''' Zero-based page counter, so EndPrint and the footer show Page + 1.
    ''' </summary>
    Private Page As Integer
    Private Pages As Integer

    ''' <summary>
    ''' Group value of the last heading drawn, compared with each row to detect a new group; iFilter
    ''' numbers the headings 1, 2, 3 and so on.
    ''' </summary>
    Private xFilter As String = ""
    Private iFilter As Integer

    ''' <summary>
    ''' Row number inside the current group, reset with each heading.
    ''' </summary>
    Private iNum As Integer
    Private SisaSubtotal As Boolean

    ''' <summary>
    ''' Set in DrawHeader; Spasing is the width of "MM" and keeps the total labels clear of their
    ''' values.
    ''' </summary>
    Private sM, Spasing As Integer

    ''' <summary>
    ''' Per-group accumulators, reset at each group heading. The "2" set runs over the whole report
    ''' for the grand total.
    ''' </summary>
    Private Total, Qty, Potongan, Modal As Double
    Private Total2, Qty2, Potongan2, Modal2 As Double

    ''' <summary>
    ''' Generate measures these. They are offsets from the right edge, because DrawRight places text
    ''' at the right margin minus iX.
    ''' </summary>
    Private ColNo As Integer
    Private ColDes As Integer
    Private ColHarga As Integer
    Private ColDisc As Integer
    Private ColQty As Integer
    Private ColModal As Integer

    ''' <summary>
    ''' Current row, shared by the handlers and EksporToExcel.
    ''' </summary>
    Private r As DataRow


    ''' <summary>
    ''' Must be called once before previewing or printing: it fixes the printer and fonts, measures
    ''' the columns, loads data and adds a PrintPage handler. Each call adds another handler, and
    ''' SetFont grows the fonts again from their current sizes.
    ''' </summary>
    Sub Generate()
        PrinterSettings.PrinterName = Printer.NamaPrinter
        p = Printer

        ' Only the three stock-filter modes contain "Filter"; they print one point smaller than
        ' the other modes.
        If Mode.Contains("Filter") Then

            SetFont(p.FontFamily, p.FontSize - 1)

        Else

            SetFont(p.FontFamily, p.FontSize)

        End If

        ' No page Graphics exists yet, so the column widths are measured on the form and the same
        ' numbers are reused on the page.
        g = frmMain.CreateGraphics

        ' ColNo is the width of the numbering column. The others are cumulative widths of sample
        ' strings. For example, widths of 60, 30, 50, 65 and 40 give ColQty=60, ColDisc=90,
        ' ColHarga=140, ColModal=205 and ColDes=245. Total then ends at the right edge, Stok at
        ' ColQty and Modal at ColHarga.
        ColNo = g.MeasureString("99.99", fnDetail).Width
        ColQty = g.MeasureString(SimbolKurs & " 9.999.999.999", fnDetail).Width
        ColDisc = ColQty + g.MeasureString("99.999", fnDetail).Width
        ColHarga = ColDisc + g.MeasureString(SimbolKurs & " 99.999.999", fnDetail).Width
        ColModal = ColHarga + g.MeasureString(SimbolKurs & " 9999.999.999", fnDetail).Width
        ColDes = ColModal + g.MeasureString("99.999.999", fnDetail).Width
        g.Dispose()

        Select Case Mode
            Case "Inventaris"

                ' Orders by the column named in Filter (spaces become underscores, backticks are
                ' doubled inside the quoted identifier) and then by name. This keeps each group's
                ' rows together, which PrintInventori relies on to start a heading whenever the
                ' value changes.
                Table = db.GetDatatable("select * from tbproduk  where status='aktif' order by `" & Replace(Replace(Filter, " ", "_"), "`", "``") & "`,nama_produk")
                ' All serials except "-" are loaded once and filtered per product while printing.
                TableSN = db.GetDatatable("select * from tbsnproduk where sn<>'-' order by sn")

                AddHandler PrintPage, AddressOf PrintInventori

            Case "Daftar Harga"

                ' Ordering by kategori lets PrintDaftar draw one heading per category.
                Table = db.GetDatatable("select * from tbproduk where status='aktif' order by kategori,nama_produk")
                AddHandler PrintPage, AddressOf PrintDaftar

            Case "Daftar Harga Ready"

                ' Same list, but only products with stok above zero.
                Table = db.GetDatatable("select * from tbproduk where stok>0 and status='aktif' order by kategori,nama_produk")
                AddHandler PrintPage, AddressOf PrintDaftar

            Case "Filter Kategori"
                ' Filter is escaped with EscapeSql, while Filter2 goes in as-is between the
                ' condition and "and status". With an empty Filter2 this reads "kategori='X'  and
                ' status='aktif'".
                Table = db.GetDatatable("select * from tbproduk where kategori='" & EscapeSql(Filter) & "' " & Filter2 & " and status='aktif' order by nama_produk")
                TableSN = db.GetDatatable("select * from tbsnproduk where sn<>'-' order by sn")

                AddHandler PrintPage, AddressOf PrintKategori

            Case "Filter Vendor"
                Table = db.GetDatatable("select * from tbproduk where vendor='" & EscapeSql(Filter) & "' " & Filter2 & " and status='aktif' order by nama_produk")
                TableSN = db.GetDatatable("select * from tbsnproduk where sn<>'-' order by sn")
                AddHandler PrintPage, AddressOf PrintKategori

            Case "Filter Nama Barang"
                ' Spaces become "_", which in a LIKE pattern matches any single character. So the
                ' filter "note 9" also matches "note-9".
                Table = db.GetDatatable("select * from tbproduk where nama_produk like '%" & EscapeSql(Replace(Filter, " ", "_")) & "%' " & Filter2 & " and status='aktif' order by nama_produk")
                TableSN = db.GetDatatable("select * from tbsnproduk where sn<>'-' order by sn")
                AddHandler PrintPage, AddressOf PrintKategori

            ' No query; PrintHarga takes its text from Filter.
            Case "Cetak Harga"

                AddHandler PrintPage, AddressOf PrintHarga

            Case "1 Kolom"

                ' The Integer is stored in the String field as "1"; PrintKolom converts it back.
                Filter2 = 1
                AddHandler PrintPage, AddressOf PrintKolom

            Case "2 Kolom"

                Filter2 = 2
                AddHandler PrintPage, AddressOf PrintKolom

            Case "3 Kolom"

                Filter2 = 3
                AddHandler PrintPage, AddressOf PrintKolom

            Case "Grid"

                ' Uses the rows the caller put in Table.
                AddHandler PrintPage, AddressOf PrintGrid

        End Select


    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL string; for
    ''' example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSql(ByVal str As String) As String
        Return Replace(Replace(str, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Draws text rotated with DirectionVertical, one word at a time, advancing Y by each word's
    ''' width so the text runs down the page. When a run passes xBatas it restarts at p.Y one column
    ''' further left. It moves the shared X and returns the horizontal-layout height of the whole
    ''' string, which PrintKolom adds to X.
    ''' </summary>
    Private Function DrawVLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer

        'Get words 
        Dim arrString() As String = str.Split(" ")
        sf.Alignment = StringAlignment.Near
        sf.FormatFlags = StringFormatFlags.DirectionVertical

        ' Measured with the horizontal wrapping rules, passing Y and p.IH; the result sets both
        ' the start column and the return value.
        Dim ts As Integer = GetHeightString(str, fn, Y, True, p.IH)

        ' Shifts the start column by ts minus the font height plus 2; one-line text (ts =
        ' fn.Height) moves just 2 to the right.
        iX = iX - fn.Height + ts + 2

        Dim arrStr As String = "", arrStr2 As String = "", ArrStr3 As String = ""

        Dim Ymark, xBatas As Integer

        Dim iMark As Integer
        Dim size As SizeF


        ' Remembers the starting Y so it can be restored at the end, leaving the caller's line
        ' unchanged.
        Ymark = Y


        If wrap Then
            arrString = str.Split(" ")
        Else
            arrString = New String() {str}
        End If

        For i = 0 To arrString.Count - 1

            arrStr = arrStr & arrString(i) & " "

            xBatas = p.IH + p.Y - Ymark - BatasString

            size = g.MeasureString(arrStr, fn)
            ' Moves to a new column only when the run holds at least two words; the trailing space
            ' makes Split return one more item than there are words. A single over-long word goes
            ' to the character-splitting branch instead.
            If (size.Width > xBatas) And (arrStr.Split(" ").Count > 2) And wrap Then

                arrStr = arrString(i) & " "

                Y = p.Y
                X = X - (fn.Height - 2)
                iMark = iMark - (fn.Height - 2)

            Else

                size = g.MeasureString(arrStr, fn)

                If (size.Width > xBatas) And wrap Then
                    arrStr2 = ""
                    ArrStr3 = ""
                    ' Characters go into ArrStr3 until its measured width passes the limit, and
                    ' every later character goes into arrStr2, which becomes the word carried into
                    ' the next column.
                    For Each ss As Char In arrStr

                        Dim sz As SizeF = g.MeasureString(ArrStr3, fn)

                        If sz.Width > (p.IH - p.Y - Y - BatasString) Then

                            arrStr2 = arrStr2 & ss

                        Else
                            ArrStr3 = ArrStr3 & ss

                        End If

                    Next

                    g.DrawString(ArrStr3, fn, Brushes.Black, p.X + iX + iMark, Y, sf)

                    arrString(i) = arrStr2

                    If arrString(i) <> " " Then

                        arrStr = arrString(i) & " "


                        Y = p.Y
                        X = X - (fn.Height - 2)

                        iMark = iMark - (fn.Height - 2)

                    End If

                End If

            End If

            ' Each word is drawn separately at the current Y and Y then advances by that word's
            ' width, since vertical text grows downward.
            g.DrawString(arrString(i) & " ", fn, Brushes.Black, p.X + iX + iMark, Y, sf)

            Y += g.MeasureString(arrString(i) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width

        Next

        ' Moves X and iMark one font height to the right after the loop.
        X = X + fn.Height
        iMark = iMark + fn.Height

        Y = Ymark
        ' Turns vertical drawing off again so the other helpers that share sf draw horizontally.
        sf.FormatFlags = StringFormatFlags.DisplayFormatControl

        Return ts

    End Function


    ''' <summary>
    ''' Collects words until the text is wider than p.IW - iX - BatasString (with at least two
    ''' words), then draws the collected line without the word that overflowed, centred, and
    ''' starts a new line with that word. The last line is drawn when the final word is reached. Afterwards Y sits
    ''' below the text, and the return value is the starting Y.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer

        'Get words 

        sf.Alignment = StringAlignment.Center

        Dim arrString() As String
        Dim iMark As Integer
        Dim arrStr As String = "", arrStr2 As String = "", ArrStr3 As String = ""

        If wrap Then
            arrString = str.Split(" ")
        Else
            arrString = New String() {str}
        End If

        For i = 0 To arrString.Count - 1

            arrStr = arrStr & arrString(i) & " "
            Dim size As SizeF = g.MeasureString(arrStr, fn)

            If (size.Width > (p.IW - iX - BatasString)) And (arrStr.Split(" ").Count > 2) And wrap Then

                ' The line is drawn without the word that overflowed and the spaces around it, so
                ' the centring is not pushed off; that word starts the next line.
                g.DrawString(Left(arrStr, Len(arrStr) - Len(arrString(i)) - 2), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)

                arrStr = arrString(i) & " "

                Y += fn.Height
                iMark += fn.Height


            End If
            If i = arrString.Count - 1 Then

                g.DrawString(Left(arrStr, Len(arrStr) - 1), fn, Brushes.Black, ((p.W - BatasString) / 2) + iX + (p.X / 2), Y, sf)

            End If

        Next


        Y += fn.Height
        iMark += fn.Height

        ' Returns the Y the text started at. A caller that assigns it to Y stays on the same line;
        ' a caller that ignores it continues below.
        Return Y - iMark

    End Function


    ''' <summary>
    ''' Main word-wrapping writer. Words are drawn one by one at p.X + iX + iMark, where iMark is
    ''' the offset within the line; BatasString reserves room on the right for right-aligned
    ''' columns. Like DrawCenter it leaves Y below the text and returns the starting Y, so "Y =
    ''' DrawLeft(...)" keeps later columns on the same baseline.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer

        'Get words 

        sf.Alignment = StringAlignment.Near

        Dim arrString() As String
        Dim iMark, iMark2 As Integer
        Dim arrStr As String = "", arrStr2 As String = "", ArrStr3 As String = ""

        If wrap Then
            arrString = str.Split(" ")
        Else
            arrString = New String() {str}
        End If

        For i = 0 To arrString.Count - 1

            arrStr = arrStr & arrString(i) & " "
            Dim size As SizeF = g.MeasureString(arrStr, fn)

            ' Two or more words that overflow: the current word starts a new line at the left.
            If (size.Width > (p.IW - iX - BatasString)) And (arrStr.Split(" ").Count > 2) And wrap Then

                arrStr = arrString(i) & " "

                iMark = 0

                Y += fn.Height
                iMark2 += fn.Height

            Else

                size = g.MeasureString(arrStr, fn)

                ' One word wider than the whole line is split by characters; the part that fits is
                ' drawn and the rest starts a new line.
                If (size.Width > (p.IW - iX - BatasString)) And wrap Then
                    arrStr2 = "" : ArrStr3 = ""
                    For Each ss As Char In arrStr

                        Dim sz As SizeF = g.MeasureString(ArrStr3, fn)


                        If sz.Width > (p.IW - iX - BatasString) Then

                            arrStr2 = arrStr2 & ss

                        Else
                            ArrStr3 = ArrStr3 & ss

                        End If

                    Next

                    g.DrawString(ArrStr3, fn, Brushes.Black, p.X + iX + iMark, Y, sf)

                    arrString(i) = arrStr2

                    If arrString(i) <> " " Then

                        arrStr = arrString(i) & " "

                        iMark = 0

                        Y += fn.Height
                        iMark2 += fn.Height

                    End If

                End If

            End If

            g.DrawString(arrString(i) & " ", fn, Brushes.Black, p.X + iX + iMark, Y, sf)

            ' Advances the in-line offset by the width of the word just drawn, including its
            ' space.
            iMark += g.MeasureString(arrString(i) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width

        Next


        Y += fn.Height
        iMark2 += fn.Height

        ' iMark2 counts every line fed, so subtracting it gives back the starting Y.
        Return Y - iMark2

    End Function

    ''' <summary>
    ''' Right-aligns text so it ends iX left of the right margin (p.IW + p.X). It returns the Y it
    ''' drew at and moves Y down one font height.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True) As Integer

        sf.Alignment = StringAlignment.Far

        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)

        Y += fn.Height

        Return Y - fn.Height

    End Function

    ''' <summary>
    ''' Horizontal rule across the printable width at Y. Y moves down 2 and the rule's own Y is
    ''' returned.
    ''' </summary>
    Private Function Drawline() As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2

        Return Y - 2

    End Function


    ''' <summary>
    ''' Same as Drawline, but between the given x positions.
    ''' </summary>
    Private Function DrawlineX(ByVal x1 As Integer, ByVal x2 As Integer) As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, x1, Y, x2, Y)
        Y += 2

        Return Y - 2

    End Function

    ''' <summary>
    ''' Vertical line at the shared X from y1 to y2. It still moves Y down by 2, so callers assign
    ''' its return value to cancel that move.
    ''' </summary>
    Private Function DrawlineY(ByVal y1 As Integer, ByVal y2 As Integer) As Integer

        sf.Alignment = StringAlignment.Center

        g.DrawLine(pen, X, y1, X, y2)
        Y += 2

        Return Y - 2

    End Function

    ''' <summary>
    ''' Repeats DrawLeft's wrapping without drawing to find the Y after the text. It returns True
    ''' when that Y reaches p.IH + p.Y or more, so True means the text does not fit.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Boolean

        'Get words 

        sf.Alignment = StringAlignment.Near

        Dim ht As Integer = Y

        Dim arrString() As String
        Dim arrStr As String = "", arrStr2 As String = "", ArrStr3 As String = ""

        If wrap Then
            arrString = str.Split(" ")
        Else
            arrString = New String() {str}
        End If

        For i = 0 To arrString.Count - 1

            arrStr = arrStr & arrString(i) & " "
            Dim size As SizeF = g.MeasureString(arrStr, fn)

            If (size.Width > (p.IW - iX - BatasString)) And (arrStr.Split(" ").Count > 2) And wrap Then

                arrStr = arrString(i) & " "

                ht += fn.Height


            Else

                size = g.MeasureString(arrStr, fn)

                If (size.Width > (p.IW - iX - BatasString)) And wrap Then
                    arrStr2 = "" : ArrStr3 = ""
                    For Each ss As Char In arrStr

                        Dim sz As SizeF = g.MeasureString(ArrStr3, fn)


                        If sz.Width > (p.IW - iX - BatasString) Then

                            arrStr2 = arrStr2 & ss

                        Else
                            ArrStr3 = ArrStr3 & ss

                        End If

                    Next

                    arrString(i) = arrStr2

                    If arrString(i) <> " " Then

                        arrStr = arrString(i) & " "

                        ht += fn.Height


                    End If

                End If

            End If

        Next

        ' Counts the last line, as DrawLeft does.
        ht += fn.Height

        If ht >= p.IH + p.Y Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Height the text would take under DrawLeft's wrapping: one font height per line. Text that
    ''' fits on one line returns fn.Height; a text that wraps once returns 2 × fn.Height.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Integer = 0) As Integer

        'Get words 

        sf.Alignment = StringAlignment.Near

        Dim arrString() As String
        Dim iMark As Integer
        Dim arrStr As String = "", arrStr2 As String = "", ArrStr3 As String = ""

        If wrap Then
            arrString = str.Split(" ")
        Else
            arrString = New String() {str}
        End If

        For i = 0 To arrString.Count - 1

            arrStr = arrStr & arrString(i) & " "
            Dim size As SizeF = g.MeasureString(arrStr, fn)

            If (size.Width > (p.IW - iX - BatasString)) And (arrStr.Split(" ").Count > 2) And wrap Then

                arrStr = arrString(i) & " "

                iMark += fn.Height


            Else

                size = g.MeasureString(arrStr, fn)

                If (size.Width > (p.IW - iX - BatasString)) And wrap Then
                    arrStr2 = "" : ArrStr3 = ""
                    For Each ss As Char In arrStr

                        Dim sz As SizeF = g.MeasureString(ArrStr3, fn)


                        If sz.Width > (p.IW - iX - BatasString) Then

                            arrStr2 = arrStr2 & ss

                        Else
                            ArrStr3 = ArrStr3 & ss

                        End If

                    Next

                    arrString(i) = arrStr2

                    If arrString(i) <> " " Then

                        arrStr = arrString(i) & " "

                        iMark += fn.Height


                    End If

                End If

            End If

        Next

        iMark += fn.Height

        Return iMark

    End Function

    ''' <summary>
    ''' Width difference of two strings, returned as a String and converted back when added to
    ''' integers. Adding it to "Total "'s offset gives "Total " the same left edge as "Jumlah ",
    ''' because the shorter label ends that much further left.
    ''' </summary>
    Private Function GetMeasureDiff(ByVal str1 As String, ByVal str2 As String, ByVal fn As Font) As String

        Return Val(g.MeasureString(str1, fn).Width - g.MeasureString(str2, fn).Width)

    End Function

    ''' <summary>
    ''' Draws the footer at the bottom (p.IH + p.Y) first, then the shop block and report title from
    ''' the top (p.Y). It leaves Y under the title rule.
    ''' </summary>
    Private Sub DrawHeader()

        sM = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Spasing = g.MeasureString("MM", fnDetail).Width

        pen.DashStyle = Drawing2D.DashStyle.Solid

        Y = p.IH + p.Y
        Drawline()

        ' Assigning the return value keeps the page number on the same line as the footer text.
        Y = DrawLeft(String.Format("{2} {0} - Dicetak pada {1}", a.NamaToko, Now, Mode), fnKeterangan)
        DrawRight("Halaman " & Page + 1, fnKeterangan)
        Y = p.Y

        If p.Logo Then
            ' The logo is a square whose side is the total height of the four shop lines, so it
            ' matches the text block; the text is then indented by that side.
            Dim XX As Integer = GetHeightString(a.NamaToko, fnJudul) _
                                + GetHeightString(a.Keterangan, fnKeterangan) _
                                + GetHeightString(a.Alamat, fnKeterangan) _
                                + GetHeightString(a.Telepon, fnKeterangan)

            g.DrawImage(a.Logo, p.X, Y, XX, XX)

            DrawLeft(a.NamaToko, fnJudul, XX)
            DrawLeft(a.Keterangan, fnKeterangan, XX)
            DrawLeft(a.Alamat, fnKeterangan, XX)
            DrawLeft(a.Telepon, fnKeterangan, XX)
        Else
            DrawLeft(a.NamaToko, fnJudul)
            DrawLeft(a.Keterangan, fnKeterangan)
            DrawLeft(a.Alamat, fnKeterangan)
            DrawLeft(a.Telepon, fnKeterangan)
        End If

        Y = Y + 10
        DrawLeft("Laporan " & Mode & " Berdasarkan " & Filter, fnHeader)
        DrawLeft("Tanggal : " & Format(Today, "dd MMMM yyyy"), fnDetail)
        Drawline()

    End Sub

    ''' <summary>
    ''' Rebuilds all six fonts in the given family at their current size plus SizePlus. Generate
    ''' passes p.FontSize, so for example an offset of 2 turns the 8-point detail font into 10. The
    ''' offset builds up over repeated calls.
    ''' </summary>
    Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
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

    ''' <summary>
    ''' Runs before every print or preview pass, so each pass starts again from row 0, page 0 and
    ''' empty totals. It reads p, so Generate must already have run.
    ''' </summary>
    Private Sub clsReport_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeginPrint
        Page = 0
        iKonten = 0
        Y = p.Y
        xFilter = ""
        iFilter = 0

        Total = 0
        Qty = 0
        Potongan = 0
        Modal = 0

        Total2 = 0
        Qty2 = 0
        Potongan2 = 0
        Modal2 = 0

        iNum = 0 : SisaSubtotal = False
    End Sub

    ''' <summary>
    ''' Fills the preview's page selector with 1 to Page + 1 and disables bNext when there is only
    ''' one page.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.EndPrint

        With pPreview

            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            If Page = 0 Then .bNext.Enabled = False


            .cPage.Items.Clear()
            For Halaman = 1 To Page + 1
                .cPage.Items.Add(Halaman)
            Next
            .cPage.SelectedIndex = 0
            .cPage.Text = .Pv.StartPage + 1
        End With

    End Sub

    ''' <summary>
    ''' Single-page price card built from Filter, which must look like "name|price"; without a "|"
    ''' the Teks(1) lookup fails. The layout uses fixed positions: name, rule, large price, rule,
    ''' side borders, then the shop name.
    ''' </summary>
    Private Sub PrintHarga(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        g = e.Graphics

        Dim Teks() As String = Filter.Split("|")

        Y = 10
        X = 2
        pen.DashStyle = Drawing2D.DashStyle.Solid

        Dim pTop As Integer = Drawline()

        DrawCenter(UCase(Teks(0)), fnHeader)
        Y += 5

        ' Drawline returns the rule's Y, so assigning it undoes the 2-pixel step.
        Y = Drawline()

        Y += 15
        DrawCenter(NoRp(Teks(1)), New Font(fnJudul.FontFamily, fnJudul.Size + 7, fnJudul.Style))
        Y += 15

        Drawline()

        ' The left border runs from 10 to the current Y; assigning the return value cancels
        ' DrawlineY's step. The right border follows at p.IW - 2.
        Y = DrawlineY(10, Y)
        X = p.IW - 2
        DrawlineY(10, Y)

        DrawRight(a.NamaToko, fnDetail)

    End Sub

    ''' <summary>
    ''' Barcode labels laid out in Filter2 columns, p.IW apart. Jumlah counts the columns still free
    ''' on this page, and the page ends after Filter2 labels. Each label can show the shop name
    ''' (vertical), price, Code 39 barcode, code and name.
    ''' </summary>
    Private Sub PrintKolom(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        g = e.Graphics

        Dim bottom As Integer

        Dim Jumlah As Integer = Filter2
        Dim fn6 As New Font("Times New Roman", 6)
        Dim fn7 As New Font("Times New Roman", 7)
        Dim fnBold8 As New Font("Times New Roman", 8, FontStyle.Bold)


        Y = p.Y
        X = p.X


        For i = iKonten To Table.Rows.Count - 1

            Dim Pot As Integer

            ' Pot is a negative BatasString that widens the wrap limit by the distance already
            ' moved right, so later columns wrap like the first. With Filter2=3, the first label
            ' gets -p.X and the second gets -p.IW - p.X - 50.
            If Jumlah <> Filter2 Then
                Pot = -(p.IW * (Filter2 - Jumlah)) - p.X - 50
            Else
                Pot = -(p.IW * (Filter2 - Jumlah)) - p.X
            End If

            ' Checked at the start of the next row, so the row that would be one too many becomes
            ' iKonten and opens the next page.
            If Jumlah = 0 And i > 0 Then
                e.HasMorePages = True
                iKonten = i
                Page += 1
                Exit For
            End If


            Dim r As DataRow = Table.Rows(i)

            If p.ShowNamaToko Then
                X += DrawVLeft(UCase(p.NamaToko), fn6, X)
            End If

            If p.ShowHarga Then
                DrawLeft(NoRp(r("harga_jual")), fnBold8, X, True, Pot)
                Y += 2
            End If


            ' Barcode font. Code 39 needs the "*" start and stop characters added below, and wrap
            ' is off so the code stays on one line.
            Dim fnCode As New Font("Code 39-hoch-Logitogo", 18 + p.BarcodeSize)

            DrawLeft("*" & r("kode_produk") & "*", fnCode, X - 2, False, Pot)

            ' bottom starts at -p.Y and adds the heights of the optional code and name lines.
            bottom = -p.Y

            If p.ShowKode Then
                bottom += GetHeightString(r("kode_produk"), fn6, X, True, Pot)
            End If

            If p.ShowNamaProduk Then
                bottom += GetHeightString(r("nama_produk"), fn7, X, True, Pot)
            End If

            ' When the text would pass the bottom edge, it is pulled up to end there, and a white
            ' rectangle first covers the part of the barcode it overlaps.
            If Y + bottom > p.IH + p.Y Then
                Y = p.IH + p.Y - bottom

                g.FillRectangle(Brushes.White, X + p.X, Y, X + p.IW, p.IH + fnCode.Height)

                If p.ShowKode Then
                    DrawLeft(r("kode_produk"), fn6, X, True, Pot)
                    Y -= 2
                End If

                If p.ShowNamaProduk Then
                    DrawLeft(r("nama_produk"), fn7, X, True, Pot)
                End If
            Else
                ' Otherwise the text goes directly below the barcode, pulled up 2 pixels.
                Y -= 2
                If p.ShowKode Then
                    DrawLeft(r("kode_produk"), fn6, X, True, Pot)
                    Y -= 2
                End If

                If p.ShowNamaProduk Then
                    DrawLeft(r("nama_produk"), fn7, X, True, Pot)
                End If
            End If


            ' Next column: one fewer free slot, X moves one label width, and Y goes back to the
            ' top.
            Jumlah -= 1
            X += p.IW

            Y = p.Y
            fnCode.Dispose()

        Next

        fn6.Dispose()
        fn7.Dispose()
        fnBold8.Dispose()

    End Sub

    ''' <summary>
    ''' Flows labels left to right in rows and starts a new row when a cell would pass w2. Each cell
    ''' is as wide as the barcode of its code padded to 10 characters. The name is laid over the top
    ''' strip of the barcode and the code over its bottom, each on a white patch.
    ''' </summary>
    Private Sub PrintGrid(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        g = e.Graphics

        Y = p.Y
        X = p.X

        Dim fnCode As New Font("code 39-hoch-logitogo", 22 + p.BarcodeSize)
        Dim fnNama As New Font("Times New Roman", 7)
        Dim fnBold8 As New Font("Times New Roman", 8, FontStyle.Bold)

        Dim kX As Integer = X
        Dim pTop As Integer
        Dim MaxH As Integer

        For i = iKonten To Table.Rows.Count - 1

            Dim r As DataRow = Table.Rows(i)
            Dim Text As String = "*" & r("kode_produk") & "*"

            ' PadRight only pads shorter codes: "*A1*" becomes "*A1*xxxxxx", so short codes get a
            ' minimum cell width, while longer codes get wider cells.
            Dim w1 As Integer = g.MeasureString(Text.PadRight(10, "x"), fnCode).Width
            Dim w2 As Integer = p.IW + p.X - p.R

            ' The row change is decided before drawing. If the new row starts below p.Y + p.IH -
            ' p.B, this row becomes the first on the next page.
            If (w1 + kX) > w2 Then

                kX = p.X
                Y += g.MeasureString(Text.PadRight(10, "x"), fnCode).Height + fnNama.Height * 2

                If p.ShowHarga Then Y += 12

                If Y > p.Y + p.IH - p.B Then
                    e.HasMorePages = True
                    Page += 1
                    iKonten = i
                    Exit For
                End If

            End If

            ' Top of the current cell; every part of the cell is placed relative to it.
            pTop = Y

            Y += fnNama.Height

            DrawLeft(Text, fnCode, kX)

            If p.ShowNamaProduk Then
                Y = pTop
                g.FillRectangle(Brushes.White, _
                                kX, Y, _
                                w1, GetHeightString(r("nama_produk"), fnNama, kX + 2, True, w2 - w1 - kX - 5))

                DrawLeft(r("nama_produk"), fnNama, kX + 2, True, w2 - w1 - kX - 5)
            End If

            ' Moves to the bottom of the barcode, blanks a strip there and writes the code.
            ' Assigning the return value keeps the shop name on the same line.
            Y = pTop + g.MeasureString(Text.PadRight(10, "x"), fnCode).Height

            g.FillRectangle(Brushes.White, kX, Y, w1, fnNama.Height + 2)
            Y = DrawLeft(r("kode_produk"), fnNama, kX + 2, True, w2 - w1 - kX - 5)

            ' The offset places the shop name's right edge at p.X + kX + w1 - 15, inside the
            ' current cell.
            DrawRight(p.NamaToko, fnNama, p.IW - kX - w1 + 15, False)

            If p.ShowHarga Then
                DrawLeft(NoRp(r("harga_jual")), fnBold8, kX + 2, True, w2 - w1 - kX - 5)

                Y += 2
            End If

            ' Next cell starts after a 5-pixel gap.
            kX += w1 + 5


            If MaxH < (Y - pTop) Then
                MaxH = (Y - pTop)
            End If

            ' Goes back to the row top so the next cell in the row lines up.
            Y = pTop

        Next

        fnCode.Dispose() : fnNama.Dispose() : fnBold8.Dispose()

    End Sub

    ''' <summary>
    ''' Grouped inventory valuation. Two GoTo labels drive it: Judul draws a group heading, and
    ''' Keluar draws the previous group's subtotal. A change of group value jumps to Keluar, which
    ''' then jumps back to Judul; after the last row Keluar falls through to the grand total.
    ''' </summary>
    Private Sub PrintInventori(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics

        DrawHeader()

        Dim halBaru As Boolean = False

        For i = iKonten To Table.Rows.Count - 1

            r = Table.Rows(i)

            Dim NamaFilter As String
            Try
                ' Group value is the row's Filter column, formatted as a date when it is one. Any
                ' exception while reading or formatting it gives "LAIN-LAIN".
                NamaFilter = IIf(IsDate(r(Replace(Filter, " ", "_"))), Format(r(Replace(Filter, " ", "_")), "dd MMMM yyyy"), r(Replace(Filter, " ", "_")))
            Catch ex As Exception
                NamaFilter = "LAIN-LAIN"
            End Try
            If SisaSubtotal Then SisaSubtotal = False : halBaru = True : GoTo Keluar

            If Not xFilter = NamaFilter Then
                ' A heading is drawn directly only for the first row of the report, or for the
                ' first row of a page before any row of the group has been numbered. Otherwise the
                ' old group's subtotal comes first.
                If i = 0 Or (i = iKonten And iNum = 0) Then

Judul:

                    ' The heading and column titles need room for two header lines; if they do not
                    ' fit, this row starts the next page.
                    If (p.IH + p.Y) < Y + GetHeightString(Me.Filter, fnHeader) + GetHeightString(Me.Filter, fnHeader2) Then
                        e.HasMorePages = True
                        iKonten = i
                        iNum = 0
                        Y = p.Y
                        Page += 1
                        Exit Sub
                    End If

                    xFilter = NamaFilter
                    iFilter += 1
                    Total = 0
                    Modal = 0
                    Qty = 0
                    Potongan = 0
                    iNum = 0

                    Y += 2

                    DrawLeft(iFilter & ". " & NamaFilter, fnHeader)
                    ' Assigning each return value keeps No, Nama Produk, Total and Stok on one
                    ' line; the final DrawRight moves down.
                    Y = DrawLeft("No", fnHeader2, 20)


                    Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20)

                    Y = DrawRight("Total", fnHeader2)
                    Y = DrawRight("Stok", fnHeader2, ColQty)
                    DrawRight("Modal", fnHeader2, ColHarga)

                Else
                    GoTo Keluar
                End If
            End If


            ' The row needs the height of its wrapped name, with ColDes reserved on the right.
            If (p.IH + p.Y) < Y + GetHeightString(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If

            iNum += 1
            ' Number, cost, stock and stok × harga_pokok are written on one baseline; the name
            ' drawn last moves Y below it.
            Y = DrawLeft(iNum & ".", fnDetail, 20)

            Y = DrawRight(NoRp(r("harga_pokok")), fnDetail, ColHarga)

            Y = DrawRight(r("stok"), fnDetail, ColQty)

            Y = DrawRight(NoRp(r("stok") * r("harga_pokok")), fnDetail)

            DrawLeft(r("nama_produk"), fnDetail, ColNo + 20, True, ColDes)

            ' Matches serials by id_produk as a quoted string value.
            Dim arrSN() As DataRow = TableSN.Select("id_produk='" & r("id_produk") & "'")

            If arrSN.Count > 0 Then

                Dim arrstr As String = ""

                ' Joins the serials from iSN onward with ", ".
                For sn = iSN To arrSN.Count - 1

                    If sn = (arrSN.Count - 1) Then
                        arrstr = arrstr & arrSN(sn)("sn")
                    Else
                        arrstr = arrstr & arrSN(sn)("sn") & ", "
                    End If

                Next

                Y = DrawLeft("SN : ", fnKeterangan, ColNo + 20, True, ColDes)

                ' The list starts after the width of "SN : ", so wrapped lines align under the
                ' first serial.
                DrawLeft(arrstr, fnKeterangan, ColNo + 20 + g.MeasureString("SN : ", fnKeterangan).Width, True, ColDes)

                Y += 2
            End If


            Y += 2

            ' Total and Modal both add stok × harga_pokok and so stay equal; the subtotal prints
            ' Qty and Total.
            Total += r("stok") * r("harga_pokok")
            Modal += r("harga_pokok") * r("stok")
            Qty += r("stok")

            Total2 += r("stok") * r("harga_pokok")
            Modal2 += r("harga_pokok") * r("stok")
            Qty2 += r("stok")

            ' On the last row, halBaru makes the Keluar block print the final subtotal and fall
            ' through instead of jumping to Judul.
            If i = Table.Rows.Count - 1 Then
                halBaru = True

Keluar:

                ' The subtotal needs four header lines when Leveling.LevelIndex is 0, otherwise
                ' two. iNum and the totals survive a page break, so on the next page the row at
                ' iKonten takes the Keluar path again and prints the subtotal there; after the final
                ' row SisaSubtotal sends the next page straight to Keluar.
                If p.IH + p.Y < Y + (GetHeightString(Me.Filter, fnHeader2) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
                    e.HasMorePages = True
                    iKonten = i : SisaSubtotal = halBaru
                    Y = p.Y
                    Page += 1
                    Exit Sub
                End If

                ' Short rule over the value columns only.
                DrawlineX(p.IW + p.X - ColDisc - Spasing, p.IW + p.X)

                Y = DrawRight("Jumlah ", fnHeader2, ColQty + Spasing)
                Y = DrawRight(":", fnHeader2, ColQty - 5 + g.MeasureString(SimbolKurs, fnHeader2).Width)
                DrawRight(NoTitik(Qty), fnHeader2)

                Y = DrawRight("Total ", fnHeader2, ColQty + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader2))
                Y = DrawRight(":  " & SimbolKurs, fnHeader2, ColQty - 4)
                DrawRight(NoTitik(Total), fnHeader2)

                ' Came here because the group changed, so the new group's heading is still to be
                ' drawn.
                If Not halBaru Then
                    GoTo Judul
                End If

            End If
        Next

        ' If the grand total does not fit, iKonten becomes Rows.Count, so the next page's loop
        ' runs zero times and only the header and grand total are drawn.
        If p.IH + p.Y < Y + (GetHeightString(Me.Filter, fnHeader) * IIf(Leveling.LevelIndex = 0, 4, 2)) Then
            e.HasMorePages = True
            iKonten = Table.Rows.Count
            Y = p.Y
            Page += 1

            Exit Sub
        End If

        Y += 5
        Drawline()

        ' The grand total sits at the ColDisc offset in the larger fnHeader font, slightly left of
        ' the group subtotals at ColQty.
        Y = DrawRight("Jumlah ", fnHeader, ColDisc + Spasing)
        Y = DrawRight(":", fnHeader, ColDisc - 5 + g.MeasureString(SimbolKurs, fnHeader).Width)
        DrawRight(NoTitik(Qty2), fnHeader)

        Y = DrawRight("Total ", fnHeader, ColDisc + Spasing + GetMeasureDiff("Jumlah ", "Total ", fnHeader))
        Y = DrawRight(":  " & SimbolKurs, fnHeader, ColDisc - 4)
        DrawRight(NoTitik(Total2), fnHeader)

    End Sub

    ''' <summary>
    ''' Two-column price list by category. kX is the current column's left edge, and X &lt; p.IW
    ''' marks the left column, whose prices end X from the right margin. When the left column fills,
    ''' X moves to p.IW and the same rows continue in the right column from pY.
    ''' </summary>
    Private Sub PrintDaftar(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics

        DrawHeader()

        X = p.W / 2
        Dim kX As Integer = p.X

        ' Top of both columns below the header; the right column restarts here.
        Dim pY As Integer = Y

AmbilData:
        For i = iKonten To Table.Rows.Count - 1

            r = Table.Rows(i)

            ' xFilter survives page breaks, so a category continuing on the next page gets no
            ' repeated heading.
            If xFilter <> r("kategori") Then

                If (p.IH + p.Y) < Y + GetHeightString(Filter, fnHeader) + GetHeightString(Filter, fnHeader2) Then
                    e.HasMorePages = True
                    iKonten = i
                    Y = p.Y
                    Page += 1
                    Exit For
                End If

                xFilter = r("kategori")
                iFilter += 1

                iNum = 0
                Y += 2

                DrawLeft(iFilter & ". " & r("kategori"), fnHeader, kX)
                Y = DrawLeft("No", fnHeader2, kX + 20)


                Y = DrawLeft("Nama Produk", fnHeader2, ColNo + 20 + kX)
                If X < p.IW Then
                    DrawRight("Harga", fnHeader2, X)
                    DrawlineX(ColNo + kX, X - 2)
                Else
                    DrawRight("Harga", fnHeader2)
                    DrawlineX(ColNo + kX, p.IW + p.X)
                End If

            End If


            ' Row does not fit: the left column switches to the right one, and the right column
            ' breaks the page.
            If (p.IH + p.Y) < Y + GetHeightString(r("nama_produk"), fnDetail, kX + ColNo + 20, True, X + ColQty) Then
                If X < p.IW Then
                    Y = pY
                    kX = X
                    X += 5
                    ' Draws the divider 5 pixels right of the split, then marks the right column
                    ' by setting X to p.IW.
                    DrawlineY(Y, p.Y + p.IH - 2)

                    X = p.IW
                    iKonten = i


                    ' Restarts the loop at iKonten = i, so the row that did not fit opens the
                    ' right column.
                    GoTo AmbilData

                Else
                    e.HasMorePages = True
                    iKonten = i
                    Y = p.Y
                    Page += 1
                    Exit For
                End If
            End If

            ' Number and price are written on one baseline, the name wraps before the price area,
            ' and a thin line is drawn under the row.
            iNum += 1
            Y = DrawLeft(iNum & ".", fnDetail, kX + 20)

            If X < p.IW Then
                Y = DrawRight(NoRp(r("harga_jual")), fnDetail, X)

                DrawLeft(r("nama_produk"), fnDetail, kX + ColNo + 20, True, X + ColQty)
                DrawlineX(ColNo + kX, X - 2)
            Else
                Y = DrawRight(NoRp(r("harga_jual")), fnDetail)

                DrawLeft(r("nama_produk"), fnDetail, kX + ColNo + 20, True, ColQty)
                DrawlineX(ColNo + kX, p.IW + p.X)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Stock list for the three filter modes. The title block with filter and conditions repeats on
    ''' each page, and the serials follow each product name in the smaller font.
    ''' </summary>
    Private Sub PrintKategori(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics

        ' Width kept clear on the right for the stock column.
        Dim ColStok As Integer = g.MeasureString("Stok ", fnHeader2).Width

        pen.DashStyle = Drawing2D.DashStyle.Solid

        DrawCenter("Cetak Stok", fnJudul)
        DrawCenter(Now, fnKeterangan)
        DrawCenter("Mode : " & Mode, fnKeterangan)
        DrawCenter("Filter : " & IIf(Filter = "", "-", Filter), fnKeterangan)
        ' Shows the extra conditions with "and " removed, or "Semua Kondisi" when there are none.
        DrawCenter(IIf(Filter2 = "", "Semua Kondisi", Replace(Filter2, "and ", "")), fnKeterangan)

        Y += 2

        Drawline()

        Y = DrawLeft("No", fnHeader2)
        Y = DrawLeft("Nama Produk", fnHeader2, 25, True, ColStok)
        DrawRight("Stok", fnHeader2)

        Drawline()

        For i = iKonten To Table.Rows.Count - 1

            r = Table.Rows(i)

            Dim SN As String = ""

            ' Any failure during the serial lookup is swallowed, leaving SN empty so the row
            ' prints without serials.
            Try
                Dim arrSN() As DataRow = TableSN.Select("id_produk='" & r("id_produk") & "'")

                If arrSN.Count > 0 Then

                    Dim arrstr As String = "SN : "

                    For n = 0 To arrSN.Count - 1

                        If n = (arrSN.Count - 1) Then
                            arrstr = arrstr & arrSN(n)("sn")
                        Else
                            arrstr = arrstr & arrSN(n)("sn") & ", "
                        End If

                    Next

                    SN = arrstr

                End If

            Catch ex As Exception

            End Try

            Dim nama As String = r("nama_produk")

            ' The combined name and SN text is only used to measure whether the row fits; the
            ' drawing below writes the two parts separately.
            If SN <> "" Then nama &= vbCr & SN

            ' CanDraw is True when the row would reach the bottom, so this row starts the next
            ' page.
            If CanDraw(nama, fnDetail, 25, True, ColStok) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If

            ' Numbering uses the row index, so it continues across pages.
            Y = DrawLeft(i + 1 & ".", fnDetail)

            Y = DrawRight(r("stok"), fnDetail)

            DrawLeft(r("nama_produk"), fnDetail, 25, True, ColStok)

            If SN <> "" Then
                DrawLeft(SN, fnKeterangan, 25, True, ColStok)
            End If

        Next

        ' Reached only on the last page, because earlier pages leave through Exit Sub.
        Drawline()

    End Sub

    ''' <summary>
    ''' Writes every row of Table as an HTML table with the columns nama_produk, harga_jual, qty and
    ''' total1, which Table must contain. The True argument appends to the file, so repeated exports
    ''' add tables after the earlier ones.
    ''' </summary>
    Public Sub EksporToExcel()

        Dim str As String = "<table>"

        Dim Tx() As String = {"nama_produk", "harga_jual", "qty", "total1"}

        For iRow = 0 To Table.Rows.Count - 1
            r = Table.Rows(iRow)


            str &= "<tr>"

            For i = 0 To Tx.Count - 1
                str &= "<td>" & r(Tx(i)) & "</td>"
            Next

            str &= "</tr>"

        Next

        str &= "</table>"

        My.Computer.FileSystem.WriteAllText("C:\Test.xls", str, True)

    End Sub

End Class
