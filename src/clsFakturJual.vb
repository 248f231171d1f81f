Imports System.Drawing.Printing
Imports Aplikasi_Kasir_Grosir_Konter_HP.clsSetting
Imports System.Drawing.Drawing2D

''' <summary>
''' The class is a PrintDocument that draws through one shared vertical cursor Y and one shared
''' StringFormat. The Printer setter must run before printing, because it fills p, rebuilds the
''' fonts and attaches the PrintPage handler. BeginPrint resets the cursor and counters, and
''' EndPrint fills the preview's page controls from Page.
''' </summary>
Public Class clsFakturJual
    Inherits Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Each row carries the invoice-level columns as well as the item columns. Header fields
    ''' are read from row 0, and the closing totals come from whichever row dr last held.
    ''' </summary>
    Public Property Table As DataTable
    ''' <summary>
    ''' Serial numbers are matched to receipt items through the id_produk column with
    ''' DataTable.Select. PrintFaktur does not read this table.
    ''' </summary>
    Public Property TableSN As DataTable
    Public Judul As String = "Penjualan"
    ''' <summary>
    ''' These three flags are read only by PrintStruk. PrintFaktur always prints the name,
    ''' address and phone lines.
    ''' </summary>
    Public NamaCustomer As Boolean = True
    Public AlamatCustomer As Boolean = True
    Public TelpCustomer As Boolean = True

    Dim WithEvents pPreview As New clsPreview
    ''' <summary>
    ''' Each time the getter runs, it binds Pv.Document to this instance before returning the
    ''' preview.
    ''' </summary>
    Public ReadOnly Property Preview As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    Private sPrinter As cPrinter
    Public Property Printer As cPrinter
        Set(ByVal value As cPrinter)
            sPrinter = value
            PrinterSettings.PrinterName = sPrinter.NamaPrinter
            p = Printer
            ' p.FontSize is added to every base size. For example, fnDetail at 8 with FontSize
            ' 2 becomes 10.
            SetFont(p.FontFamily, p.FontSize)
            Select Case Printer.Mode
                Case 0
                    AddHandler PrintPage, AddressOf PrintStruk
                Case 1
                    AddHandler PrintPage, AddressOf PrintFaktur
            End Select
        End Set
        Get
            Return sPrinter
        End Get
    End Property

    Private p As cPrinter
    ''' <summary>
    ''' This is assigned from Setting.Profil when the instance is created. Both layouts read the
    ''' store name, description, address, phone and logo from it.
    ''' </summary>
    Private a As cProfil = Setting.Profil

    ''' <summary>
    ''' These are base fonts. SetFont rebuilds each one from its current size, so a second call
    ''' adds SizePlus again.
    ''' </summary>
    Private fnHeader As New Font("Times New Roman", 9, FontStyle.Bold)
    Private fnJudul As New Font("Times New Roman", 12, FontStyle.Bold)
    Private fnKeterangan As New Font("Times New Roman", 7, FontStyle.Regular)
    Private fnDetail As New Font("Times New Roman", 8, FontStyle.Regular)
    Private fnInfo As New Font("Times New Roman", 9, FontStyle.Regular)
    ''' <summary>
    ''' The dash style is set at the start of each page: dashed for the receipt and solid for
    ''' the invoice.
    ''' </summary>
    Private pen As New Pen(Brushes.Gray, 1)

    Private g As Graphics
    ''' <summary>
    ''' The helpers share this format, so each one sets Alignment before it draws.
    ''' </summary>
    Private sf As New StringFormat

    ''' <summary>
    ''' Y is the cursor every helper reads and advances. iKonten is the row index where the next
    ''' page resumes. Page is a zero-based page counter. Produk and Item accumulate across pages
    ''' until BeginPrint clears them.
    ''' </summary>
    Private X, Y, iKonten, Page, Produk, Item As Int32

    ''' <summary>
    ''' The method appends words one by one. When the measured width passes p.IW - iX -
    ''' BatasString and the line holds two or more words, the accumulated text, including the
    ''' overflowing word, is drawn centred and a new line starts. The Split count is above 2
    ''' only when there are two words, because of the trailing space. A single overlong word is
    ''' therefore never broken. The return value is Y as it was on entry.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Int32 = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Int32 = 0) As Int32
        sf.Alignment = StringAlignment.Center
        Dim arr As String()
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = {str}
        End If
        Dim pos As Integer
        Dim tmp As String = ""
        Dim varTmp As String = ""
        Dim varTmp2 As String = ""
        For xCnt As Int32 = 0 To arr.Count - 1
            tmp &= arr(xCnt) & " "
            Dim sz = g.MeasureString(tmp, fn)
            If sz.Width > p.IW - iX - BatasString And tmp.Split(" ").Count > 2 And wrap Then
                ' The line is drawn without the word that overflowed and its space, and that word
                ' starts the next line.
                g.DrawString(Microsoft.VisualBasic.Left(tmp, Microsoft.VisualBasic.Len(tmp) - Microsoft.VisualBasic.Len(arr(xCnt)) - 2), fn, Brushes.Black, (p.W - BatasString) / 2 + iX + p.X / 2, Y, sf)
                tmp = arr(xCnt) & " "
                Y += fn.Height
                pos += fn.Height
            End If
            If xCnt = arr.Count - 1 Then
                g.DrawString(Microsoft.VisualBasic.Left(tmp, Microsoft.VisualBasic.Len(tmp) - 1), fn, Brushes.Black, (p.W - BatasString) / 2 + iX + p.X / 2, Y, sf)
            End If
        Next
        Y += fn.Height
        pos += fn.Height
        ' The method subtracts the total advance, so the caller gets the starting row. Y
        ' itself stays below the text.
        Return Y - pos
    End Function

    ''' <summary>
    ''' Each word is drawn separately at offset X2 within the current line. When adding a word
    ''' passes the width limit and the line already has a word, the cursor drops one line and
    ''' the word starts the new line at X2 = 0. A word that is too wide on its own is split
    ''' character by character. Example: Y = 100 and a font height of 12 return 100 and leave Y
    ''' at 112, so Y = DrawLeft("Cust") keeps the next label on row 100.
    ''' </summary>
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Int32 = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Int32 = 0) As Int32
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = {str}
        End If
        Dim tmp As String = ""
        Dim varTmp As String = ""
        Dim varTmp2 As String = ""
        Dim pos, X2 As Int32
        For xCnt As Int32 = 0 To arr.Count - 1
            tmp &= arr(xCnt) & " "
            Dim sz As SizeF = g.MeasureString(tmp, fn)
            If sz.Width > p.IW - iX - BatasString And tmp.Split(" ").Count > 2 And wrap Then
                ' tmp restarts with the overflowing word, so later width checks measure only
                ' the new line.
                tmp = arr(xCnt) & " "
                X2 = 0
                Y += fn.Height
                pos += fn.Height
            Else
                sz = g.MeasureString(tmp, fn)
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    ' Characters go into varTmp while varTmp still measures within the limit,
                    ' and the rest go into varTmp2. Because the check runs before each append,
                    ' the head can pass the limit by one character. The tail is not split
                    ' again.
                    varTmp = "" : varTmp2 = ""
                    For Each c As Char In tmp
                        Dim szLen As SizeF = g.MeasureString(varTmp, fn)
                        If szLen.Width > p.IW - iX - BatasString Then
                            varTmp2 &= c
                        Else
                            varTmp &= c
                        End If
                    Next
                    g.DrawString(varTmp, fn, Brushes.Black, p.X + iX + X2, Y, sf)
                    arr(xCnt) = varTmp2
                    ' When only the trailing space spilled over, the cursor stays on the
                    ' current line.
                    If arr(xCnt) <> " " Then
                        tmp = arr(xCnt) & " "
                        X2 = 0
                        Y += fn.Height
                        pos += fn.Height
                    End If
                End If
            End If
            g.DrawString(arr(xCnt) & " ", fn, Brushes.Black, p.X + iX + X2, Y, sf)
            ' X2 advances by the measured width of the word plus its space, which places the
            ' next word directly after it. The space is measured on purpose: GDI+ leaves trailing
            ' spaces out, and libgdiplus (Mono) adds no padding either, so words ran together.
            X2 += g.MeasureString(arr(xCnt) & " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
        Next
        Y += fn.Height
        pos += fn.Height
        Return Y - pos
    End Function

    ''' <summary>
    ''' There is no wrapping, and wrap is ignored. Text is right-aligned at p.IW + p.X - iX, so
    ''' iX counts in from the right edge. The method returns the entry Y so the caller can stay
    ''' on the same row.
    ''' </summary>
    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Int32 = 0, Optional ByVal wrap As Boolean = True) As Int32
        sf.Alignment = StringAlignment.Far
        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, Y, sf)
        Y += fn.Height
        Return Y - fn.Height
    End Function

    ''' <summary>
    ''' The line runs from p.X to p.X + p.IW at the current Y. The cursor advances 2 and the
    ''' method returns the row of the line.
    ''' </summary>
    Private Function Drawline() As Int32
        sf.Alignment = StringAlignment.Center
        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2
        Return Y - 2
    End Function

    ''' <summary>
    ''' This repeats DrawLeft's wrapping on a copy of Y and draws nothing. True means the text's
    ''' bottom would reach p.IH, which tells the caller to break the page. The head and tail
    ''' roles of varTmp and varTmp2 are swapped compared with DrawLeft, but the line count comes
    ''' out the same.
    ''' </summary>
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Int32 = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Int32 = 0) As Boolean
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = {str}
        End If
        Dim tmp As String = ""
        Dim varTmp As String = ""
        Dim varTmp2 As String = ""
        Dim Y2 As Int32
        Y2 = Y
        For xCnt As Int32 = 0 To arr.Count - 1
            tmp &= arr(xCnt) & " "
            Dim sz As SizeF = g.MeasureString(tmp, fn)
            If sz.Width > p.IW - iX - BatasString And tmp.Split(" ").Count > 2 And wrap Then
                tmp = arr(xCnt) & " "
                Y2 += fn.Height
            Else
                sz = g.MeasureString(tmp, fn)
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    varTmp = "" : varTmp2 = ""
                    For Each c As Char In tmp
                        Dim szLen As SizeF = g.MeasureString(varTmp2, fn)
                        If szLen.Width > p.IW - iX - BatasString Then
                            varTmp &= c
                        Else
                            varTmp2 &= c
                        End If
                    Next
                    arr(xCnt) = varTmp
                    If arr(xCnt) <> " " Then
                        tmp = arr(xCnt) & " "
                        Y2 += fn.Height
                    End If
                End If
            End If
        Next
        Y2 += fn.Height
        ' The test uses >=, so text that ends exactly at p.IH also counts as not fitting.
        If Y2 >= p.IH Then Return True
        Return False
    End Function

    ''' <summary>
    ''' This uses the same wrapping simulation but starts from zero. It returns the line count
    ''' times fn.Height; for example, three wrapped lines at height 12 give 36. Y is never
    ''' touched.
    ''' </summary>
    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Int32 = 0, Optional ByVal wrap As Boolean = True, Optional ByVal BatasString As Int32 = 0) As Int32
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = {str}
        End If
        Dim pos As Integer
        Dim tmp As String = ""
        Dim varTmp As String = ""
        Dim varTmp2 As String = ""
        For xCnt As Int32 = 0 To arr.Count - 1
            tmp &= arr(xCnt) & " "
            Dim sz As SizeF = g.MeasureString(tmp, fn)
            If sz.Width > p.IW - iX - BatasString And tmp.Split(" ").Count > 2 And wrap Then
                tmp = arr(xCnt) & " "
                pos += fn.Height
            Else
                sz = g.MeasureString(tmp, fn)
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    varTmp = "" : varTmp2 = ""
                    For Each c As Char In tmp
                        Dim szLen As SizeF = g.MeasureString(varTmp2, fn)
                        If szLen.Width > p.IW - iX - BatasString Then
                            varTmp &= c
                        Else
                            varTmp2 &= c
                        End If
                    Next
                    arr(xCnt) = varTmp
                    If arr(xCnt) <> " " Then
                        tmp = arr(xCnt) & " "
                        pos += fn.Height
                    End If
                End If
            End If
        Next
        pos += fn.Height
        Return pos
    End Function

    Public Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
        fnHeader = GetFont(FontFamily, fnHeader, SizePlus)
        fnJudul = GetFont(FontFamily, fnJudul, SizePlus)
        fnKeterangan = GetFont(FontFamily, fnKeterangan, SizePlus)
        fnDetail = GetFont(FontFamily, fnDetail, SizePlus)
        fnInfo = GetFont(FontFamily, fnInfo, SizePlus)
    End Sub

    ''' <summary>
    ''' Only the family changes. Size and style come from the font passed in, plus the offset.
    ''' </summary>
    Private Function GetFont(ByVal FontFamily As String, ByVal fn As Font, ByVal plus As Single) As Font
        Return New Font(FontFamily, fn.Size + plus, fn.Style)
    End Function

    ''' <summary>
    ''' The fields persist between print runs, so every print or preview render starts again
    ''' from row 0, page 0 and the top margin.
    ''' </summary>
    Private Sub clsFaktur_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeginPrint
        Page = 0
        iKonten = 0
        Produk = 0
        Item = 0
        Y = p.Y
    End Sub

    ''' <summary>
    ''' Page is zero-based, so Page + 1 is the page count. For example, Page = 2 shows "/3" and
    ''' fills the combo with 1 to 3. Next is disabled only when a single page was produced.
    ''' </summary>
    Private Sub clsReport_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.EndPrint
        With pPreview
            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            If Page = 0 Then
                .bNext.Enabled = False
            End If
            .cPage.Items.Clear()
            For i = 1 To Page + 1
                .cPage.Items.Add(i)
            Next
            .cPage.SelectedIndex = 0
            .cPage.Text = .Pv.StartPage + 1
        End With
    End Sub

    ''' <summary>
    ''' The store and customer header is drawn only on the first page. Later pages continue the
    ''' items from iKonten. The totals and footer are reached only on the page where the item
    ''' loop finishes, because a page break leaves the Sub early.
    ''' </summary>
    Private Sub PrintStruk(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        Dim dr As DataRow = Table.Rows(0)

        ' The colon column sits 10 past the width of "Alamat", so all customer labels share
        ' one colon position.
        Dim X1 As Int32 = g.MeasureString("Alamat", fnDetail).Width + 10

        pen.DashStyle = DashStyle.Dash

        If Page <= 0 Then
            Dim iLogo As Int32
            ' The logo is a square whose side is three title-line heights, drawn at p.X, p.Y.
            ' The store text is indented past it by 2.
            If p.Logo Then
                iLogo = 3 * fnJudul.Height
                g.DrawImage(a.Logo, p.X, p.Y, iLogo, iLogo)
                DrawLeft(UCase(a.NamaToko), fnJudul, iLogo + 2)
                DrawLeft(a.Keterangan, fnKeterangan, iLogo + 2)
                DrawLeft(a.Alamat, fnKeterangan, iLogo + 2)
                DrawLeft(a.Telepon, fnKeterangan, iLogo + 2)
            Else
                DrawCenter(a.NamaToko, fnJudul)
                DrawCenter(a.Keterangan, fnKeterangan)
                DrawCenter(a.Alamat, fnKeterangan)
                DrawCenter(a.Telepon, fnKeterangan)
            End If
            Y += 2
            DrawLeft("No." & dr("faktur"), fnDetail)
            DrawLeft(dr("tanggal") & " " & dr("waktu"), fnDetail)
            ' The number and the date take two left-aligned lines. The cursor then moves back
            ' up two lines so the payment method and operator are printed right-aligned on
            ' those same rows.
            Y -= 2 * fnDetail.Height

            DrawRight(dr("Pembayaran"), fnDetail)
            DrawRight("Op." & dr("operator"), fnDetail)

            ' The divider is drawn only when at least one customer line follows.
            If NamaCustomer Or AlamatCustomer Or TelpCustomer Then
                Drawline()
            End If

            If NamaCustomer Then
                ' The label and colon keep the row through their returned Y. The value at X1 +
                ' 5 then advances Y by its own wrapped height.
                Y = DrawLeft("Cust", fnDetail)
                Y = DrawLeft(":", fnDetail, X1)
                DrawLeft(dr("nama_customer"), fnDetail, X1 + 5)
            End If

            If AlamatCustomer Then
                Y = DrawLeft("Alamat", fnDetail)
                Y = DrawLeft(":", fnDetail, X1)
                DrawLeft(dr("alamat_customer"), fnDetail, X1 + 5)
            End If

            If TelpCustomer Then
                Y = DrawLeft("Telp", fnDetail)
                Y = DrawLeft(":", fnDetail, X1)
                DrawLeft(dr("telp"), fnDetail, X1 + 5)
            End If
            Drawline()
        End If

        For i As Int32 = iKonten To Table.Rows.Count - 1
            dr = Table.Rows(i)
            ' Only the product name at indent 18 is tested. When it would reach p.IH, the row
            ' index is kept, Y returns to the top, Page increments and the Sub ends, so the
            ' next PrintPage call starts with this row.
            If CanDraw(dr("nama_produk"), fnDetail, 18) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            End If
            ' Assigning the returned Y puts the product name on the same row as its number.
            Y = DrawLeft(i + 1 & ".", fnDetail)
            DrawLeft(dr("nama_produk"), fnDetail, 18)

            'Print Serial Number
            Try
                ' The id is inserted in quotes into the filter. The matches are joined with
                ' commas, for example "SN : A1, B2". Any exception in the lookup or drawing is
                ' caught and ignored, so the item prints without a serial line.
                Dim drSN = TableSN.Select("id_produk='" & dr("id_produk") & "'")
                If drSN.Count > 0 Then
                    Dim PrintSN As String = "SN : "
                    For xCnt = 0 To drSN.Count - 1
                        If xCnt = drSN.Count - 1 Then
                            PrintSN &= drSN(xCnt)("sn")
                        Else
                            PrintSN &= drSN(xCnt)("sn") & ", "
                        End If
                    Next
                    DrawLeft(PrintSN, fnKeterangan, 18)
                End If
            Catch ex As Exception

            End Try
            ' A discount line appears only when potongan is non-zero.
            If dr("potongan") <> 0 Then
                DrawLeft(String.Format("-- Potong {0}/Item --", FormatNumber(dr("potongan"), 0)), fnDetail, 18)
            End If
            ' The price after discount and the quantity share one row with the right-aligned
            ' total1. For example, harga_jual 100000, potongan 5000 and qty 2 print 95000 x 2,
            ' with grouping from the current culture.
            Y = DrawLeft(FormatNumber(dr("harga_jual") - dr("potongan"), 0) & "  x  " & FormatNumber(dr("qty"), 0), fnDetail, 18)
            DrawRight(FormatNumber(dr("total1"), 0), fnDetail)
            ' Produk counts rows and Item sums qty across all pages of this print.
            Produk += 1
            Item += dr("qty")
        Next
        Drawline()
        DrawRight(String.Format("{0} Produk {1} Item", Produk, Item), fnDetail)
        Drawline()
        X1 = g.MeasureString("Kembalian", fnInfo).Width + 10

        ' After the loop, dr is the last item row, so total, bayar and pembayaran are read
        ' from it. Subtotal is total plus the discounts of all rows, each potongan per unit.
        Dim TotalPotongan As Decimal = 0
        For Each r As DataRow In Table.Rows
            TotalPotongan += r("potongan") * r("qty")
        Next
        If TotalPotongan > 0 Then
            Y = DrawLeft("Subtotal", fnInfo)
            Y = DrawLeft(":", fnInfo, X1)
            DrawRight(FormatNumber(dr("total") + TotalPotongan, 0), fnInfo)
            Y = DrawLeft("Potongan", fnInfo)
            Y = DrawLeft(":", fnInfo, X1)
            DrawRight(FormatNumber(TotalPotongan, 0), fnInfo)
        End If
        Y = DrawLeft("Total", fnInfo)
        Y = DrawLeft(":", fnInfo, X1)
        DrawRight(FormatNumber(dr("total"), 0), fnInfo)
        Y = DrawLeft("Bayar", fnInfo)
        Y = DrawLeft(":", fnInfo, X1)
        DrawRight(FormatNumber(dr("bayar"), 0), fnInfo)
        ' Only "Tunai" shows change as bayar minus total; for example, total 250000 and bayar
        ' 300000 give 50000. Any other method shows the remainder as total minus bayar.
        If dr("pembayaran") = "Tunai" Then
            Y = DrawLeft("Kembalian", fnInfo)
            Y = DrawLeft(":", fnInfo, X1)
            DrawRight(FormatNumber(dr("bayar") - dr("total"), 0), fnInfo)
        Else
            Y = DrawLeft("Sisa", fnInfo)
            Y = DrawLeft(":", fnInfo, X1)
            DrawRight(FormatNumber(dr("total") - dr("bayar"), 0), fnInfo)
        End If
        Y += 2
        Drawline()

        Dim Footer As String() = p.Footer.Split(vbCrLf)

        For i = 0 To Footer.Count - 1
            ' Any line feed left in a piece is removed before drawing.
            Dim str As String = Replace(Footer(i), vbLf, "")
            ' A line that starts with "^^" is drawn centred in the smaller font, with every
            ' "^^" removed. Other lines are drawn left-aligned in fnDetail.
            If Microsoft.VisualBasic.Left(str, 2) = "^^" Then
                str = Replace(str, "^^", "")
                DrawCenter(str, fnKeterangan)
            Else
                DrawLeft(str, fnDetail)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every page repeats the title with the page number, the store header, the invoice and
    ''' customer block, and the column headings. Items fill the page down to p.IH - hRow. The
    ''' per-page sums are always drawn at that fixed band. The grand total, the amount in words,
    ''' the footer and the signatures are drawn only when no page follows.
    ''' </summary>
    Private Sub PrintFaktur(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        g = e.Graphics
        Dim dr As DataRow = Table.Rows(0)
        Dim iBatas, iHarga, iDisc, iQty, iSubTotal As Int32

        ' X1 is the label column measured from "Tanggal/Waktu  ". X2, the width of "MMMM", is
        ' the gap between the colon and the value.
        Dim X1 As Int32 = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width
        Dim X2 As Int32 = g.MeasureString("MMMM", fnDetail).Width

        pen.DashStyle = DashStyle.Solid

        DrawLeft("Faktur " & Judul, fnJudul)
        ' The cursor moves back up by the small font's height so the page number lands
        ' right-aligned near the bottom of the title line.
        Y -= fnKeterangan.Height
        DrawRight("Halaman " & Page + 1, fnKeterangan)
        Drawline()

        If p.Logo Then
            ' The logo's side equals the combined wrapped height of the four store lines, so
            ' the image is as tall as the text block beside it.
            Dim hLogo As Int32 = GetHeightString(a.NamaToko, fnJudul) + GetHeightString(a.Keterangan, fnKeterangan) + GetHeightString(a.Alamat, fnKeterangan) + GetHeightString(a.Telepon, fnKeterangan)
            g.DrawImage(a.Logo, p.X, Y, hLogo, hLogo)
            DrawLeft(a.NamaToko, fnJudul, hLogo)
            DrawLeft(a.Keterangan, fnKeterangan, hLogo)
            DrawLeft(a.Alamat, fnKeterangan, hLogo)
            DrawLeft(a.Telepon, fnKeterangan, hLogo)
        Else
            DrawLeft(a.NamaToko, fnJudul)
            DrawLeft(a.Keterangan, fnKeterangan)
            DrawLeft(a.Alamat, fnKeterangan)
            DrawLeft(a.Telepon, fnKeterangan)
        End If
        Y += 10

        Y = DrawLeft("No. Faktur", fnDetail)
        Y = DrawLeft(":", fnDetail, X1)
        DrawLeft(dr("faktur"), fnDetail, X1 + X2)

        Y = DrawLeft("Tanggal/Waktu", fnDetail)
        Y = DrawLeft(":", fnDetail, X1)
        DrawLeft(dr("tanggal") & " " & dr("waktu"), fnDetail, X1 + X2)

        ' X1 is reused as the width of the operator name. The right-hand colons sit just left
        ' of that value. The customer labels below go back to the label column.
        X1 = g.MeasureString(dr("operator"), fnDetail).Width
        Y -= 2 * fnDetail.Height

        Y = DrawRight("Pembayaran", fnDetail, X1 + X2)
        Y = DrawRight(":", fnDetail, X1)
        DrawRight(dr("Pembayaran"), fnDetail)

        ' The width difference between "Pembayaran" and "Operator" is added, so both
        ' right-aligned labels start at the same left edge.
        Y = DrawRight("Operator", fnDetail, X1 + X2 + g.MeasureString("Pembayaran", fnDetail).Width - g.MeasureString("Operator", fnDetail).Width)
        Y = DrawRight(":", fnDetail, X1)
        DrawRight(dr("operator"), fnDetail)

        Drawline()
        X1 = g.MeasureString("Tanggal/Waktu  ", fnDetail).Width

        Y = DrawLeft("Cust", fnDetail)
        Y = DrawLeft(":", fnDetail, X1)
        DrawLeft(dr("nama_customer"), fnDetail, X1 + X2)

        Y = DrawLeft("Alamat", fnDetail)
        Y = DrawLeft(":", fnDetail, X1)
        DrawLeft(dr("alamat_customer"), fnDetail, X1 + X2)

        Y = DrawLeft("Telp", fnDetail)
        Y = DrawLeft(":", fnDetail, X1)
        DrawLeft(dr("telp"), fnDetail, X1 + X2)

        Drawline()
        ' The column offsets come from the widths of sample strings and accumulate from the
        ' right edge. iQty is the left indent for descriptions. iHarga, iDisc and iSubTotal
        ' place Qty, Disc and Harga. iBatas limits how far the description wraps.
        iQty = g.MeasureString("99.99", fnDetail).Width
        iHarga = g.MeasureString(SimbolKurs & " 999.999.999.999", fnDetail).Width
        iDisc = iHarga + g.MeasureString("999.999", fnDetail).Width
        iSubTotal = iDisc + g.MeasureString(SimbolKurs & " 999.999.999.999", fnDetail).Width
        iBatas = iSubTotal + g.MeasureString("999.999.999.999", fnDetail).Width

        Dim subT, disc, qty As Int32

        ' This height is reserved at the bottom of every page for the summary band: the amount
        ' in words and the footer are measured at the same reduced width where they are drawn,
        ' two more lines are added, and 80 more.
        Dim hRow As Int32 = GetHeightString(NoRp(disc), fnDetail) + GetHeightString("Terbilang : " & Terbilang(dr("total")), fnDetail, 0, True, iSubTotal) + GetHeightString(p.Footer, fnDetail, 0, True, iSubTotal) + fnDetail.Height * 2 + 80
        Y = DrawLeft("No.", fnHeader)
        Y = DrawLeft("Deskripsi", fnHeader, iQty)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, iHarga)
        Y = DrawRight("@Disc.", fnHeader, iDisc)
        DrawRight("Harga", fnHeader, iSubTotal)
        Drawline()
        ' The loop resumes at iKonten. The comments below explain the break test.
        Dim iAwal As Int32 = iKonten
        For i As Int32 = iKonten To Table.Rows.Count - 1
            dr = Table.Rows(i)

            If GetHeightString(dr("nama_produk"), fnDetail, iQty, True, iBatas) + Y > p.IH - hRow Then 'Hitung dan cek tinggi baris berikutnya, tentukan apakah melebihi tinggi garis tanda tangan
                e.HasMorePages = True 'Jika Y baris berikutnya melebihi tinggi garis tanda tangan maka
                iKonten = i 'Catat posisi baris terakhir
                Y = p.Y ' Kembalikan posisi baris ke posisi awal
                Page += 1 ' Tambah halaman sebanyak 1
                Exit For 'Keluar dari perulangan baris
            End If

            ' The number and every numeric column are drawn on one row. The description is
            ' drawn last so its wrapped lines advance Y for the next item.
            Y = DrawLeft(i + 1 & ".", fnDetail)
            Y = DrawRight(NoRp(dr("harga_jual")), fnDetail, iSubTotal)
            Y = DrawRight(NoRp(dr("potongan")), fnDetail, iDisc)
            Y = DrawRight(dr("qty"), fnDetail, iHarga)
            Y = DrawRight(NoRp(dr("total1")), fnDetail)
            DrawLeft(dr("nama_produk"), fnDetail, iQty, True, iBatas)
            Y += 2

            ' subT, disc and qty are local, so the summary row shows sums for this page only.
            ' Item keeps counting across pages.
            subT += dr("total1")
            disc += dr("potongan")
            qty += dr("qty")
            Item += dr("qty")

        Next
        ' A page that broke without drawing any row can never progress, so HasMorePages is
        ' cleared. Printing then ends with this page, which receives the closing block.
        If e.HasMorePages AndAlso iKonten = iAwal Then
            e.HasMorePages = False
            Page -= 1
        End If
        ' The summary band always starts at this fixed height, wherever the items ended.
        Y = p.IH - hRow
        Drawline()
        Y = DrawRight(NoRp(disc), fnDetail, iDisc)
        Y = DrawRight(NoTitik(qty), fnDetail, iHarga)
        DrawRight(NoRp(subT), fnDetail)
        Drawline()
        ' iY keeps the row under the summary, so the amount in words and the footer can be
        ' drawn on the left beside the totals.
        Dim iY As Int32 = Y
        ' The grand total uses the header font enlarged by 2.
        Dim f As New Font(fnHeader.FontFamily, fnHeader.Size + 2, fnHeader.Style)
        Dim TotalPotongan As Decimal = 0
        For Each r As DataRow In Table.Rows
            TotalPotongan += r("potongan") * r("qty")
        Next
        If TotalPotongan > 0 Then
            ' The offset adds the width of "Grand Total" in f and subtracts the label's own
            ' width. This makes each right-aligned label start at the same left edge as the
            ' grand total.
            Y = DrawRight("Subtotal", fnHeader, iHarga + X2 + g.MeasureString("Grand Total", f).Width - g.MeasureString("Subtotal", fnHeader).Width)
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(dr("total") + TotalPotongan), fnHeader)

            Y = DrawRight("Potongan", fnHeader, iHarga + X2 + g.MeasureString("Grand Total", f).Width - g.MeasureString("Potongan", fnHeader).Width)
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(TotalPotongan), fnHeader)
        End If
        ' The closing block appears only on the page where the item loop finished, or on the
        ' forced last page.
        If Not e.HasMorePages Then
            Y = DrawRight("Grand Total ", f, iHarga + X2)
            Y = DrawRight(":  " & SimbolKurs, f, iHarga - 4)
            DrawRight(NoTitik(dr("total")), f)

            Y = DrawRight("Bayar", fnHeader, iHarga + X2 + g.MeasureString("Grand Total ", f).Width - g.MeasureString("Bayar", fnHeader).Width)
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(dr("bayar")), fnHeader)

            Y = DrawRight("Kembalian", fnHeader, iHarga + X2 + g.MeasureString("Grand Total ", f).Width - g.MeasureString("Kembalian", fnHeader).Width)
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            ' Change here is always bayar minus total, whatever the payment method.
            DrawRight(NoTitik(dr("bayar") - dr("total")), fnHeader)

            ' Y returns to iY, and the text below wraps at iSubTotal from the right, which
            ' keeps it left of the totals.
            Y = iY

            DrawLeft("Terbilang : " & Terbilang(dr("total")), fnDetail, 0, True, iSubTotal)

            Y += 5
            DrawLeft(p.Footer, fnDetail, 0, True, iSubTotal)
            Y += 5
            Dim X3, X4 As Int32
            ' X3 is passed as BatasString, which narrows the centring span for the signature
            ' block. X4 moves the second signature column right by the dotted line plus the
            ' width of "MMMM".
            X3 = p.IW - g.MeasureString("(.....................................)", fnDetail).Width
            X4 = g.MeasureString("MMMM(.....................................)", fnDetail).Width
            ' iY keeps the row of "Hormat Kami," so that "Penerima," is drawn on the same row.
            iY = DrawCenter("Hormat Kami,", fnDetail, iQty, True, X3)
            ' The 35-unit gap leaves space for a signature above the dotted line.
            Y += 35
            DrawCenter("(.....................................)", fnDetail, iQty, True, X3)

            Y = iY
            DrawCenter("Penerima,", fnDetail, iQty + X4, True, X3)
            Y += 35
            DrawCenter("(.....................................)", fnDetail, iQty + X4, True, X3)
        End If
        f.Dispose()
        ' The cursor goes back to the top so the next PrintPage call starts at p.Y.
        Y = p.Y
    End Sub
End Class
