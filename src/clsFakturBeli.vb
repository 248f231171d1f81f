Imports MySql.Data.MySqlClient
Imports _
    Aplikasi_Kasir_Grosir_Konter_HP.clsSetting
Imports System.Drawing.Printing

''' <summary>
''' Renders a purchase as either a narrow receipt (PrintStruk) or a paginated invoice (PrintFaktur)
''' on top of PrintDocument. A shared vertical cursor Y and a row index iKonten carry the position
''' from one PrintPage call to the next.
''' </summary>
Public Class clsFakturBeli
    Inherits PrintDocument
    ''' <summary>
    ''' Each row is one purchased product. Row 0 also supplies the header fields such as faktur,
    ''' tanggal, operator and supplier details.
    ''' </summary>
    Public Property Table As DataTable
    ''' <summary>
    ''' Serial numbers, matched to Table rows through the id_produk column.
    ''' </summary>
    Public Property TableSN As DataTable
    ''' <summary>
    ''' Appended to "Faktur " to form the invoice title.
    ''' </summary>
    Public Judul As String = "Pembelian"
    Private WithEvents pPreview As New clsPreview
    ''' <summary>
    ''' Assigns this document to pPreview.Pv on every read, so the preview always renders the
    ''' current instance.
    ''' </summary>
    Public ReadOnly Property Preview As clsPreview
        Get
            pPreview.Pv.Document = Me
            Return pPreview
        End Get
    End Property

    Private sPrinter As cPrinter

    ''' <summary>
    ''' Must be set before printing. It fills p, which every drawing helper reads, rebuilds the
    ''' fonts, and attaches the page handler: Mode 0 attaches the receipt and Mode 1 the invoice.
    ''' Any other Mode attaches no handler, so nothing is drawn.
    ''' </summary>
    Public Property Printer As cPrinter
        Set(ByVal value As cPrinter)
            sPrinter = value
            Me.PrinterSettings.PrinterName = sPrinter.NamaPrinter
            p = Printer
            ' p.FontSize is passed as an increment to each default size, not as an absolute size.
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
    ''' Read once when the object is created, so later profile changes are not picked up by this
    ''' instance.
    ''' </summary>
    Private Profil As cProfil = Setting.Profil()
    Private fnHeader As Font = New Font("Times New Roman", 9, FontStyle.Bold)
    Private fnJudul As Font = New Font("Times New Roman", 10, FontStyle.Bold)
    Private fnKeterangan As Font = New Font("Times New Roman", 7, FontStyle.Regular)
    Private fnDetail As Font = New Font("Times New Roman", 8, FontStyle.Regular)
    Private fnInfo As Font = New Font("Times New Roman", 9, FontStyle.Regular)
    ''' <summary>
    ''' Shared by both layouts. Each page handler sets its DashStyle before drawing lines.
    ''' </summary>
    Private pen As Pen = New Pen(Brushes.Gray, 1)
    ''' <summary>
    ''' Assigned at the start of each PrintPage handler. The helpers below may only run inside a
    ''' page handler.
    ''' </summary>
    Private g As Graphics
    ''' <summary>
    ''' Shared by all helpers. Each helper sets Alignment itself before use.
    ''' </summary>
    Private sf As StringFormat = New StringFormat()
    ''' <summary>
    ''' Y is the running vertical cursor in pixels. iKonten is the index of the next Table row to
    ''' print, kept across pages. Page is zero-based. Produk and Item count products and quantities
    ''' for the receipt totals.
    ''' </summary>
    Private X, Y, iKonten, Page, Produk, Item As Integer

    ''' <summary>
    ''' Draws text centred and word-wrapped, moving Y down one font height per line. The wrap width
    ''' is p.IW minus iX and BatasString.
    ''' </summary>
    Private Function DrawCenter(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0,
                                Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Center
        Dim arr As String()
        Dim arrnew As String = ""
        Dim strx As String = ""
        Dim strnew As String = ""
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = New String() {str}
        End If
        Dim i, iHeight As Integer
        For i = 0 To arr.Count - 1
            arrnew = arrnew + arr(i) + " "
            Dim sztmp As SizeF = g.MeasureString(arrnew, fn)
            ' The Split count is above 2 only once the buffer holds two or more words, because of
            ' the trailing space. "Samsung " splits into 2 parts and never breaks, while "Samsung
            ' Galaxy " splits into 3. A single over-long word is therefore never broken here.
            If sztmp.Width > p.IW - iX - BatasString And arrnew.Split(" ").Count > 2 And wrap Then
                g.DrawString(Left(arrnew, Len(arrnew) - Len(arr(i)) - 2), fn,
                             Brushes.Black, (p.W - BatasString)/2 + iX + p.X/2, CSng(Y), sf)
                arrnew = arr(i) + " "
                Y += fn.Height
                iHeight += fn.Height
            End If
            If i = arr.Count - 1 Then
                g.DrawString(Left(arrnew, Len(arrnew) - 1), fn, Brushes.Black, (p.W - BatasString)/2 + iX + p.X/2, CSng(Y), sf)
            End If
        Next
        Y += fn.Height
        iHeight += fn.Height
        ' Returns the Y at which drawing started, not the new Y. Callers write Y = DrawCenter(...)
        ' when the next item must stay on the same row.
        Return Y - iHeight
    End Function

    'Print string menggunakan wrap, yaitu jika kurang cukup akan diberi enter
    Private Function DrawLeft(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0,
                              Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        Dim arrnew As String = ""
        Dim strx As String = ""
        Dim strnew As String = ""
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = New String() {str}
        End If
        Dim i, iX1, iHeight As Integer
        For i = 0 To arr.Count - 1
            arrnew = arrnew + arr(i) + " "
            Dim sztmp As SizeF = g.MeasureString(arrnew, fn)
            ' Moves to a new line when the added word overflows and the line already has a word.
            ' The word then starts the new line at x offset zero.
            If sztmp.Width > p.IW - iX - BatasString And arrnew.Split(" ").Count > 2 And wrap Then
                arrnew = arr(i) + " "
                iX1 = 0
                Y += fn.Height
                iHeight += fn.Height
            Else
                Dim sz As SizeF = g.MeasureString(arrnew, fn)
                ' Handles a single word wider than the area. Characters are added to strx while
                ' its measured width still fits, and the rest goes to strnew to be drawn on the
                ' next line.
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    Dim c As Char
                    strx = "" : strnew = ""
                    For Each c In arrnew
                        Dim szx As SizeF = g.MeasureString(strx, fn)
                        If szx.Width > p.IW - iX - BatasString Then
                            strnew = strnew + c
                        Else
                            strx = strx + c
                        End If
                    Next
                    g.DrawString(strx, fn, Brushes.Black, p.X + iX + iX1, CSng(Y), sf)
                    arr(i) = strnew
                    If arr(i) <> " " Then
                        arrnew = arr(i) + " "
                        iX1 = 0
                        Y += fn.Height
                        iHeight += fn.Height
                    End If
                End If
            End If
            ' Each word is drawn separately at the left edge plus iX plus iX1. iX1 accumulates the
            ' measured width of the words already on the line.
            g.DrawString(arr(i) + " ", fn, Brushes.Black, p.X + iX + iX1, CSng(Y), sf)
            iX1 = CInt(iX1 + g.MeasureString(arr(i) + " ", fn, 0, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width)
        Next
        Y += fn.Height
        iHeight += fn.Height
        ' Like DrawCenter, returns the starting Y. The pattern Y = DrawLeft(label) followed by a
        ' value at a larger iX puts label, colon and value on one row.
        Return Y - iHeight
    End Function
    'Print string di sebelah kanan

    Private Function DrawRight(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0,
                               Optional ByVal wrap As Boolean = True) As Integer
        sf.Alignment = StringAlignment.Far
        ' iX is measured leftward from the right edge p.X + p.IW. Right-aligned columns are
        ' therefore placed by offsets from the right.
        g.DrawString(str, fn, Brushes.Black, p.IW + p.X - iX, CSng(Y), sf)
        Y += fn.Height
        ' Returns the starting Y, so several right-aligned calls can share one row.
        Return Y - fn.Height
    End Function
    'Membuat garis

    Private Function Drawline() As Integer
        sf.Alignment = StringAlignment.Center
        ' Draws from p.X to p.X + p.IW and advances the cursor only 2 pixels.
        g.DrawLine(pen, p.X, Y, p.IW + p.X, Y)
        Y += 2
        Return Y - 2
    End Function

    'Check Text 
    Private Function CanDraw(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0,
                             Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Boolean
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        Dim arrnew As String = ""
        Dim strx As String = ""
        Dim strnew As String = ""
        Dim tmpY As Integer = Y
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = New String() {str}
        End If
        Dim i As Integer
        For i = 0 To arr.Count - 1
            arrnew = arrnew + arr(i) + " "
            Dim sztmp As SizeF = g.MeasureString(arrnew, fn)
            If sztmp.Width > p.IW - iX - BatasString And arrnew.Split(" ").Count > 2 And wrap Then
                arrnew = arr(i) + " "
                tmpY += fn.Height
            Else
                Dim sz As SizeF = g.MeasureString(arrnew, fn)
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    Dim c As Char
                    strx = "" : strnew = ""
                    For Each c In arrnew
                        Dim szx As SizeF = g.MeasureString(strx, fn)
                        If szx.Width > p.IW - iX - BatasString Then
                            strnew = strnew + c
                        Else
                            strx = strx + c
                        End If
                    Next
                    arr(i) = strnew
                    If arr(i) <> " " Then
                        arrnew = arr(i) + " "
                        tmpY += fn.Height
                    End If
                End If
            End If
        Next
        tmpY += fn.Height
        If tmpY >= p.IH Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function GetHeightString(ByVal str As String, ByVal fn As Font, Optional ByVal iX As Integer = 0,
                                     Optional ByVal wrap As Boolean = True, Optional BatasString As Integer = 0) As Integer
        sf.Alignment = StringAlignment.Near
        Dim arr As String()
        Dim arrnew As String = ""
        Dim strx As String = ""
        Dim strnew As String = ""
        If wrap Then
            arr = str.Split(" ")
        Else
            arr = New String() {str}
        End If
        Dim i, iHeight As Integer
        For i = 0 To arr.Count - 1
            arrnew = arrnew + arr(i) + " "
            Dim sztmp As SizeF = g.MeasureString(arrnew, fn)
            If sztmp.Width > p.IW - iX - BatasString And arrnew.Split(" ").Count > 2 And wrap Then
                arrnew = arr(i) + " "
                iHeight += fn.Height
            Else
                Dim sz As SizeF = g.MeasureString(arrnew, fn)
                If sz.Width > p.IW - iX - BatasString And wrap Then
                    Dim c As Char
                    strx = "" : strnew = ""
                    For Each c In arrnew
                        Dim szx As SizeF = g.MeasureString(strx, fn)
                        If szx.Width > p.IW - iX - BatasString Then
                            strnew = strnew + c
                        Else
                            strx = strx + c
                        End If
                    Next
                    arr(i) = strnew
                    If arr(i) <> " " Then
                        arrnew = arr(i) + " "
                        iHeight += fn.Height
                    End If
                End If
            End If
        Next
        iHeight += fn.Height
        Return iHeight
    End Function

    ''' <summary>
    ''' Rebuilds every font in the given family at its current size plus SizePlus, keeping its
    ''' style. For example, fnDetail at 8 with SizePlus 1 becomes 9. Calling this repeatedly adds
    ''' SizePlus again each time.
    ''' </summary>
    Public Sub SetFont(ByVal FontFamily As String, Optional ByVal SizePlus As Single = 0)
        fnHeader = GetFont(FontFamily, fnHeader, SizePlus)
        fnJudul = GetFont(FontFamily, fnJudul, SizePlus)
        fnKeterangan = GetFont(FontFamily, fnKeterangan, SizePlus)
        fnDetail = GetFont(FontFamily, fnDetail, SizePlus)
        fnInfo = GetFont(FontFamily, fnInfo, SizePlus)
    End Sub

    Private Function GetFont(ByVal FontFamily As String, ByVal fn As Font, ByVal plus As Single) As Font
        Return New Font(FontFamily, fn.Size + plus, fn.Style)
    End Function

    Private Sub clsFaktur_BeginPrint(sender As Object, e As PrintEventArgs) Handles Me.BeginPrint
        ' Resets paging state so every print or preview run starts at the first row on page 0.
        Page = 0
        iKonten = 0
        Produk = 0
        Item = 0
        Y = p.Y
    End Sub

    ''' <summary>
    ''' Fills the preview's page controls. Page is zero-based, so when three pages are printed Page
    ''' is 2, the label reads "/3" and the list holds 1 to 3.
    ''' </summary>
    Private Sub clsReport_EndPrint(sender As Object, e As PrintEventArgs) Handles Me.EndPrint
        With pPreview
            .lPage.Text = "/" & Page + 1
            .cPage.Tag = Page + 1
            ' With a single page there is nothing to step forward to.
            If Page = 0 Then .bNext.Enabled = False
            .cPage.Items.Clear()
            For i As Integer = 1 To Page + 1
                .cPage.Items.Add(i)
            Next
            .cPage.SelectedIndex = 0
            .cPage.Text = .Pv.StartPage + 1
        End With
    End Sub

    Private Sub PrintStruk(sender As Object, e As PrintPageEventArgs)
        g = e.Graphics
        Dim Inf = Table.Rows(0)

        Dim lebarLabel As Integer = CInt(g.MeasureString("Alamat", fnDetail).Width + 10)
        Dim ukuranLogo As Integer
        pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        ' The shop and supplier header is printed only on the first receipt page.
        If Page <= 0 Then
            If p.Logo Then
                ' The logo is a square three title lines high. The text beside it is indented by
                ' the logo size plus 2 pixels.
                ukuranLogo = 3*fnJudul.Height
                g.DrawImage(Profil.Logo, p.X, p.Y, ukuranLogo, ukuranLogo)
                DrawLeft(Profil.NamaToko, fnJudul, ukuranLogo + 2)
                DrawLeft(Profil.Keterangan, fnKeterangan, ukuranLogo + 2)
                DrawLeft(Profil.Alamat, fnKeterangan, ukuranLogo + 2)
                DrawLeft(Profil.Telepon, fnKeterangan, ukuranLogo + 2)
            Else
                DrawCenter(Profil.NamaToko, fnJudul)
                DrawCenter(Profil.Keterangan, fnKeterangan)
                DrawCenter(Profil.Alamat, fnKeterangan)
                DrawCenter(Profil.Telepon, fnKeterangan)
            End If

            Y += 2
            DrawLeft("No." & Inf("faktur"), fnDetail)
            DrawLeft(Inf("tanggal") & " " & Inf("waktu"), fnDetail)
            ' Steps back two detail lines so payment and operator print right-aligned on the same
            ' rows as the number and date.
            Y = Y - 2*fnDetail.Height
            DrawRight(Inf("Pembayaran"), fnDetail)
            DrawRight("Op." & Inf("operator"), fnDetail)
            Drawline()
            ' The label is drawn at the left and the colon is drawn on the same row at lebarLabel.
            ' lebarLabel is the width of "Alamat" plus 10. The value is drawn 5 pixels further
            ' right, and it alone advances Y.
            Y = DrawLeft("Cust", fnDetail)
            Y = DrawLeft(":", fnDetail, lebarLabel)
            DrawLeft(Inf("nama_Supplier"), fnDetail, lebarLabel + 5)
            Y = DrawLeft("Alamat", fnDetail)
            Y = DrawLeft(":", fnDetail, lebarLabel)
            DrawLeft(Inf("alamat_Supplier"), fnDetail, lebarLabel + 5)
            Y = DrawLeft("Telp", fnDetail)
            Y = DrawLeft(":", fnDetail, lebarLabel)
            DrawLeft(Inf("telp"), fnDetail, lebarLabel + 5)
            Drawline()
        End If
        Dim i As Integer
        ' Starts at iKonten, so each new page resumes at the first row that did not fit.
        For i = iKonten To Table.Rows.Count - 1
            Inf = Table.Rows(i)
            ' The row does not fit, so the handler records its index, resets Y to the top and
            ' requests another page. Exit Sub skips the totals, which therefore print only on the
            ' last page.
            If CanDraw(Inf("nama_produk"), fnDetail, 18) Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                Exit Sub
            Else
                Y = DrawLeft(i + 1 & ".", fnDetail)
                DrawLeft(Inf("nama_produk"), fnDetail, 18)
                Try
                    ' All serials for the product are joined with ", ". For example, two serials
                    ' A1 and B2 become "SN : A1, B2".
                    Dim sn As DataRow() = TableSN.Select("id_produk='" & Inf("id_produk") & "'")
                    If sn.Count > 0 Then
                        Dim SN1 As String = "SN : "
                        For j As Integer = 0 To sn.Count - 1
                            If j = sn.Count - 1 Then
                                SN1 = SN1 & sn(j)("sn")
                            Else
                                SN1 = SN1 & sn(j)("sn") & ", "
                            End If
                        Next
                        DrawLeft(SN1, fnKeterangan, 18)
                    End If
                Catch ex As Exception

                End Try
                ' Price times quantity is drawn at the 18-pixel indent, and the line total goes
                ' right-aligned on the same row.
                Y = DrawLeft(FormatNumber(Inf("harga_pokok"), 0) & "  x  " & FormatNumber(Inf("qty"), 0), fnDetail, 18)
                DrawRight(FormatNumber(Inf("total1"), 0), fnDetail)
                Produk += 1
                ' Produk and Item are reset only in BeginPrint, so they accumulate across all
                ' receipt pages.
                Item += Inf("qty")
            End If
        Next
        Drawline()
        DrawRight($"{Produk} Produk {Item} Item", fnDetail)
        Drawline()
        lebarLabel = CInt(g.MeasureString("Kembalian", fnInfo).Width + 10)
        Y = DrawLeft("Total", fnInfo)
        Y = DrawLeft(":", fnInfo, lebarLabel)
        ' Inf now holds the last row the loop processed. The total and bayar values are read from
        ' that row.
        DrawRight(FormatNumber(Inf("total"), 0), fnInfo)
        Y = DrawLeft("Bayar", fnInfo)
        Y = DrawLeft(":", fnInfo, lebarLabel)
        DrawRight(FormatNumber(Inf("bayar"), 0), fnInfo)
        Y = DrawLeft("Kembalian", fnInfo)
        Y = DrawLeft(":", fnInfo, lebarLabel)
        ' Change is bayar minus total. For example, 100000 - 85000 prints as 15000.
        DrawRight(FormatNumber(Inf("bayar") - Inf("total"), 0), fnInfo)
        Y += 2
        Drawline()
    End Sub

    Private Sub PrintFaktur(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        g = e.Graphics
        Dim Inf = Table.Rows(0)
        ' The left labels share one colon column, sized from the widest label. jarak, the width of
        ' "MM", separates the colon from the value.
        Dim lebarLabel As Integer = CInt(g.MeasureString("Tanggal/Waktu  ", fnDetail).Width)
        Dim jarak As Integer = CInt(g.MeasureString("MM", fnDetail).Width)
        pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        ' Unlike the receipt, the invoice repeats its title and shop header on every page.
        DrawLeft("Faktur " & Judul, fnJudul)
        ' Steps back one small-font height so the page number sits low on the title's row.
        Y = Y - fnKeterangan.Height
        DrawRight("Halaman " & Page + 1, fnKeterangan)
        Drawline()
        If p.Logo Then
            ' The logo is a square as tall as the four profile text blocks together, so it spans
            ' the whole block beside it.
            Dim Hirimg As Integer = GetHeightString(Profil.NamaToko, fnJudul) +
                                    GetHeightString(Profil.Keterangan, fnKeterangan) +
                                    GetHeightString(Profil.Alamat, fnKeterangan) +
                                    GetHeightString(Profil.Telepon, fnKeterangan)
            g.DrawImage(Profil.Logo, p.X, Y, Hirimg, Hirimg)
            DrawLeft(Profil.NamaToko, fnJudul, Hirimg)
            DrawLeft(Profil.Keterangan, fnKeterangan, Hirimg)
            DrawLeft(Profil.Alamat, fnKeterangan, Hirimg)
            DrawLeft(Profil.Telepon, fnKeterangan, Hirimg)
        Else
            DrawLeft(Profil.NamaToko, fnJudul)
            DrawLeft(Profil.Keterangan, fnKeterangan)
            DrawLeft(Profil.Alamat, fnKeterangan)
            DrawLeft(Profil.Telepon, fnKeterangan)
        End If
        Y += 10
        Y = DrawLeft("No. Faktur", fnDetail)
        Y = DrawLeft(":", fnDetail, lebarLabel)
        DrawLeft(Inf("faktur"), fnDetail, lebarLabel + jarak)
        Y = DrawLeft("Tanggal/Waktu", fnDetail)
        Y = DrawLeft(":", fnDetail, lebarLabel)
        DrawLeft(Inf("tanggal") & " " & Inf("waktu"), fnDetail, lebarLabel + jarak)
        ' lebarLabel is re-measured from the operator value. The right-hand colons then sit just
        ' left of that value, and the customer block below also uses this width.
        lebarLabel = CInt(g.MeasureString(Inf("operator"), fnDetail).Width)
        Y = Y - 2*fnDetail.Height
        Y = DrawRight("Pembayaran", fnDetail, lebarLabel + jarak)
        Y = DrawRight(":", fnDetail, lebarLabel)
        DrawRight(Inf("Pembayaran"), fnDetail)
        ' Adds the width difference between "Pembayaran" and "Operator", so both labels start at
        ' the same x.
        Y = DrawRight("Operator", fnDetail,
                      CInt(lebarLabel + jarak + g.MeasureString("Pembayaran", fnDetail).Width - g.MeasureString("Operator", fnDetail).Width))
        Y = DrawRight(":", fnDetail, lebarLabel)
        DrawRight(Inf("operator"), fnDetail)
        Drawline()
        Y = DrawLeft("Cust", fnDetail)
        Y = DrawLeft(":", fnDetail, lebarLabel)
        DrawLeft(Inf("nama_Supplier"), fnDetail, lebarLabel + jarak)
        Y = DrawLeft("Alamat", fnDetail)
        Y = DrawLeft(":", fnDetail, lebarLabel)
        DrawLeft(Inf("alamat_Supplier"), fnDetail, lebarLabel + jarak)
        Y = DrawLeft("Telp", fnDetail)
        Y = DrawLeft(":", fnDetail, lebarLabel)
        DrawLeft(Inf("telp"), fnDetail, lebarLabel + jarak)
        Drawline()
        ' Column offsets are measured from the right edge using sample strings of the widest
        ' expected values. Subtotal sits at 0, Qty at iHarga, discount at iDisc and price at
        ' iSubTotal. iTotal is the right margin for the wrapped description.
        Dim iQty As Integer = CInt(g.MeasureString("99.99", fnDetail).Width)
        Dim iHarga As Integer = CInt(g.MeasureString(SimbolKurs & " 999.999.999.999", fnDetail).Width)
        Dim iDisc As Integer = CInt(iHarga + g.MeasureString("999.999", fnDetail).Width)
        Dim iSubTotal As Integer = CInt(iDisc + g.MeasureString(SimbolKurs & " 999.999.999.999", fnDetail).Width)
        Dim iTotal As Integer = CInt(iSubTotal + g.MeasureString("999.999.999.999", fnDetail).Width)
        Dim DiscountDetail, QtyAll, TotalDetail As Integer
        ' Reserves a fixed height at the page bottom for the summary row, the amount in words, the
        ' footer text, two lines and 80 pixels for signatures. It is measured before any rows are
        ' added.
        Dim iHeight As Integer = GetHeightString(NoRp(DiscountDetail), fnDetail) +
                                 GetHeightString("Terbilang : " & Terbilang(Inf("total")), fnDetail, 0, True,
                                                 iSubTotal) +
                                 GetHeightString(p.Footer, fnDetail, 0, True, iSubTotal) +
                                 (fnDetail.Height*2) + 80
        Y = DrawLeft("No.", fnHeader)
        Y = DrawLeft("Deskripsi", fnHeader, iQty)
        Y = DrawRight("Subtotal", fnHeader)
        Y = DrawRight("Qty", fnHeader, iHarga)
        Y = DrawRight("@Disc.", fnHeader, iDisc)
        DrawRight("Harga", fnHeader, iSubTotal)
        Drawline()

        Dim iAwal As Integer = iKonten
        For i As Integer = iKonten To Table.Rows.Count - 1
            Inf = Table.Rows(i)
            ' A row is drawn only if its wrapped description still ends above the reserved bottom
            ' area.
            If _
                GetHeightString(Inf("nama_produk"), fnDetail, iQty, True, iTotal) + Y >
                p.IH - iHeight Then
                e.HasMorePages = True
                iKonten = i
                Y = p.Y
                Page += 1
                ' Exit For rather than Exit Sub, so the per-page summary and footer still print on
                ' pages that overflow.
                Exit For
            Else
                Y = DrawLeft(i + 1 & ".", fnDetail)
                ' All right-aligned columns share the row. The description, which may wrap, is
                ' drawn last so it alone advances Y.
                Y = DrawRight(NoRp(Inf("harga_pokok")), fnDetail, iSubTotal)
                Y = DrawRight(NoRp(Inf("potongan")), fnDetail, iDisc)
                Y = DrawRight(Inf("qty"), fnDetail, iHarga)
                Y = DrawRight(NoRp(Inf("total1")), fnDetail)
                DrawLeft(Inf("nama_produk"), fnDetail, iQty, True, iTotal)
                Y += 2
                ' TotalDetail, DiscountDetail and QtyAll are locals, so the summary row shows sums
                ' for this page only.
                TotalDetail += Inf("total1")
                DiscountDetail += Inf("potongan")
                QtyAll += Inf("qty")
                Item += Inf("qty")
            End If
        Next
        ' A page that overflowed without drawing any row can never progress. Clearing HasMorePages
        ' ends the job there, and the grand total block below then prints on that page.
        If e.HasMorePages AndAlso iKonten = iAwal Then
            e.HasMorePages = False
            Page -= 1
        End If
        ' The summary always starts at the same height, however many rows the page holds.
        Y = p.IH - iHeight
        Drawline()
        Y = DrawRight(NoRp(DiscountDetail), fnDetail, iDisc)
        Y = DrawRight(NoTitik(QtyAll), fnDetail, iHarga)
        DrawRight(NoRp(TotalDetail), fnDetail)
        Drawline()
        ' Saved so the amount in words and the signatures start level with the totals block beside
        ' them.
        Dim yVal As Integer = Y
        Dim pFont As New Font(fnHeader.FontFamily, fnHeader.Size + 2, fnHeader.Style)
        ' When the rows have discounts, Subtotal is total plus the summed discount, each potongan
        ' per unit. For example, total 950000 with potongan 25000 on 2 units gives 1000000. This
        ' block prints on every page.
        Dim TotalPotongan As Decimal = 0
        For Each r As DataRow In Table.Rows
            TotalPotongan += r("potongan") * r("qty")
        Next
        If TotalPotongan > 0 Then
            ' The offset puts the left edge of each smaller label under the left edge of "Grand
            ' Total" in the larger font.
            Y = DrawRight("Subtotal", fnHeader,
                     CInt(iHarga + jarak + g.MeasureString("Grand Total", pFont).Width - g.MeasureString("Subtotal", fnHeader).Width))
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(Inf("total") + TotalPotongan), fnHeader)
            Y = DrawRight("Potongan", fnHeader,
                          CInt(iHarga + jarak + g.MeasureString("Grand Total", pFont).Width - g.MeasureString("Potongan", fnHeader).Width))
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(TotalPotongan), fnHeader)
        End If
        ' Grand total, payment, change, amount in words and signatures appear only on the final
        ' page.
        If Not e.HasMorePages Then
            Y = DrawRight("Grand Total ", pFont, iHarga + jarak)
            Y = DrawRight(":  " & SimbolKurs, pFont, iHarga - 4)
            DrawRight(NoTitik(Inf("total")), pFont)
            Y = DrawRight("Bayar", fnHeader,
                          CInt(iHarga + jarak + g.MeasureString("Grand Total", pFont).Width - g.MeasureString("Bayar", fnHeader).Width))
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(Inf("bayar")), fnHeader)
            Y = DrawRight("Kembalian", fnHeader,
                          CInt(iHarga + jarak + g.MeasureString("Grand Total", pFont).Width - g.MeasureString("Kembalian", fnHeader).Width))
            Y = DrawRight(":  " & SimbolKurs, fnHeader, iHarga)
            DrawRight(NoTitik(Inf("bayar") - Inf("total")), fnHeader)
            Y = yVal
            ' Wrapping stops iSubTotal short of the right edge, so the text stays clear of the
            ' totals column.
            DrawLeft("Terbilang : " & Terbilang(Inf("total")), fnDetail, 0, True, iSubTotal)
            Y += 5
            DrawLeft(p.Footer, fnDetail, 0, True, iSubTotal)
            Y += 5
            ' sx narrows DrawCenter's centring width to about one dotted line. xxt, a dotted line
            ' plus an "MMMM" gap, shifts the second signature column right.
            Dim sx As Integer = CInt(p.IW - g.MeasureString("(.....................................)", fnDetail).Width)
            Dim xxt As Integer = CInt(g.MeasureString("MMMM(.....................................)", fnDetail).Width)
            Dim yy As Integer
            ' yy keeps the row of "Hormat Kami," so "Penerima," is drawn beside it. The 35-pixel
            ' gaps leave room to sign.
            yy = DrawCenter("Hormat Kami,", fnDetail, iQty, True, sx)
            Y += 35
            DrawCenter("(.....................................)", fnDetail, iQty, True, sx)
            Y = yy
            DrawCenter("Penerima,", fnDetail, iQty + xxt, True, sx)
            Y += 35
            DrawCenter("(.....................................)", fnDetail, iQty + xxt, True, sx)

        End If
        pFont.Dispose()
        ' Returns the cursor to the top for the next page.
        Y = p.Y
    End Sub

End Class
