Imports MySql.Data.MySqlClient

''' <summary>
''' Every Cetak function follows the same steps. An empty Printer argument falls back to the current
''' preset. The report object is then filled with table data or query parameters and bound to a
''' printer from Setting. With Preview False it prints and returns Nothing; otherwise it returns the
''' preview object.
''' </summary>
Module mdlCetak
    ''' <summary>
    ''' Matches the configured printer name against the installed printers. When nothing matches, it
    ''' writes the first installed printer into NamaPrinter of the passed object and returns False,
    ''' so later reads of that object see the replacement.
    ''' </summary>
    Public Function CheckPrinter(ByVal namaprinter As clsSetting.cPrinter) As Boolean
        For Each sPrinterName As String In Printing.PrinterSettings.InstalledPrinters
            ' UCase on both sides makes the match case-insensitive, so "epson l120" matches "EPSON
            ' L120".
            If UCase(sPrinterName) = UCase(namaprinter.NamaPrinter) Then
                Return True
            End If
        Next
        ' Item(0) needs at least one installed printer; with none, there is no element to assign.
        namaprinter.NamaPrinter = Printing.PrinterSettings.InstalledPrinters.Item(0)
        Return False
    End Function
    ''' <summary>
    ''' Prints a document: every printout passes here. Under Mono its pages go through
    ''' CetakMonoController; elsewhere the document's own controller prints them.
    ''' </summary>
    Public Sub CetakDokumen(ByVal Dokumen As Printing.PrintDocument)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Dokumen.PrintController = New CetakMonoController
        Dokumen.Print()
    End Sub

    ''' <summary>
    ''' Mono's print path (libgdiplus to the CUPS queue) places and sizes DrawString text in points
    ''' whatever the page unit, while lines, rectangles and images follow the page unit Display
    ''' (1/100 in): printed text landed 100/72 times too far right and down, off the page. In points
    ''' scaled by 0.72 both keep the Display units the printouts are laid out in, as the preview
    ''' shows them.
    ''' </summary>
    Private Class CetakMonoController
        Inherits Printing.StandardPrintController
        Public Overrides Function OnStartPage(ByVal document As Printing.PrintDocument, ByVal e As Printing.PrintPageEventArgs) As Graphics
            Dim g As Graphics = MyBase.OnStartPage(document, e)
            g.PageUnit = GraphicsUnit.Point
            g.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            Return g
        End Function
    End Class

    ''' <summary>
    ''' Prints the sales invoice on the receipt printer preset. With Test set, it builds a one-row
    ''' sample table in memory instead of reading the sale, but the serial-number table is still
    ''' queried by Faktur.
    ''' </summary>
    Public Function CetakFaktur(ByVal Faktur As String, Optional ByVal Preview As Boolean = False, Optional ByVal Printer As String = "", Optional ByVal Test As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim lapor As New clsFakturJual
        With lapor
            ' The sample row is internally consistent: harga_jual 2500 × qty 25 with potongan 0
            ' gives total1 62500, which also equals total and bayar. Keep these in step if the
            ' sample changes.
            If Test Then
                Dim Table As New DataTable
                With Table
                    With .Columns
                        .Add("Faktur")
                        .Add("tanggal")
                        .Add("waktu")
                        .Add("total")
                        .Add("bayar")
                        .Add("pembayaran")
                        .Add("nama_customer")
                        .Add("alamat_customer")
                        .Add("telp")
                        .Add("operator")
                        .Add("nama_produk")
                        .Add("harga_jual")
                        .Add("potongan")
                        .Add("qty")
                        .Add("total1")
                    End With
                    .Rows.Add()
                    .Rows(.Rows.Count - 1).Item("Faktur") = "JL000TEST"
                    .Rows(.Rows.Count - 1).Item("tanggal") = ToDate(Today)
                    ' "HH" is the 24-hour clock, so 14:05:09 prints as 14:05:09.
                    .Rows(.Rows.Count - 1).Item("waktu") = Format(TimeOfDay, "HH:mm:ss")
                    .Rows(.Rows.Count - 1).Item("total") = 62500
                    .Rows(.Rows.Count - 1).Item("bayar") = 62500
                    .Rows(.Rows.Count - 1).Item("pembayaran") = "Tunai"
                    .Rows(.Rows.Count - 1).Item("nama_customer") = "UMUM"
                    .Rows(.Rows.Count - 1).Item("alamat_customer") = "-"
                    .Rows(.Rows.Count - 1).Item("telp") = "-"
                    ' The operator shown on the test receipt is the currently logged-in user.
                    .Rows(.Rows.Count - 1).Item("operator") = Log.Username
                    .Rows(.Rows.Count - 1).Item("nama_produk") = "MIE SEDAP GORENG"
                    .Rows(.Rows.Count - 1).Item("harga_jual") = 2500
                    .Rows(.Rows.Count - 1).Item("potongan") = 0
                    .Rows(.Rows.Count - 1).Item("qty") = 25
                    .Rows(.Rows.Count - 1).Item("total1") = 62500

                End With
                .Table = Table
                ' Rows whose sn is '-' are excluded, so items without a serial number add no lines
                ' to the serial list.
                .TableSN = db.GetDatatable("select * from tbsnjual where faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'  and sn<>'-'")
            Else
                ' If(Faktur, "") turns Nothing into an empty string before escaping. EscapeString
                ' escapes quotes in the invoice number so it cannot end the SQL string literal.
                .TableSN = db.GetDatatable("select * from tbsnjual where faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'  and sn<>'-'")
                ' The implicit join returns one row per detail line, with the header columns of
                ' tbpenjualan repeated on each row.
                .Table = db.GetDatatable("select * from tbpenjualan,tbdetailjual where  tbpenjualan.faktur=tbdetailjual.faktur and tbdetailjual.faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'")
            End If
            ' StandardPrintController sends pages to the printer without the progress dialog of
            ' the default controller.
            .PrintController = New Printing.StandardPrintController
            ' The preset name indexes Setting.PrinterStruk to get the printer configuration used
            ' for this job.
            .Printer = Setting.PrinterStruk(Printer)
            ' Unlike the report functions below, printing here is not wrapped in Try, so a print
            ' failure reaches the caller.
            If Preview = False Then
                CetakDokumen(lapor)
            Else
                Return lapor.Preview
            End If
        End With
    End Function
    ''' <summary>
    ''' Reads the stock-out document from tbkeluar/tbdetailkeluar with serials from tbsnkeluar, and
    ''' lays it out with the sales invoice class under the title "Stok Keluar".
    ''' </summary>
    Public Function CetakFakturKeluar(ByVal Faktur As String, Optional ByVal Preview As Boolean = False, Optional ByVal Printer As String = "", Optional ByVal Test As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim lapor As New clsFakturJual
        With lapor
            .Table = db.GetDatatable("select * from tbkeluar,tbdetailkeluar where  tbkeluar.faktur=tbdetailkeluar.faktur and tbdetailkeluar.faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'")
            .TableSN = db.GetDatatable("select * from tbsnkeluar where faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "' and sn<>'-'")
            .Judul = "Stok Keluar"
            .PrintController = New Printing.StandardPrintController
            .Printer = Setting.PrinterStruk(Printer)
            If Preview = False Then
                CetakDokumen(lapor)
            Else
                Return lapor.Preview
            End If
        End With
    End Function
    ''' <summary>
    ''' Purchase invoice: the same flow as CetakFaktur, but it uses the purchase tables, the
    ''' tbsnbeli serials and the clsFakturBeli layout.
    ''' </summary>
    Public Function CetakFakturBeli(ByVal Faktur As String, Optional ByVal Preview As Boolean = False, Optional ByVal Printer As String = "") As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim lapor As New clsFakturBeli
        With lapor
            .TableSN = db.GetDatatable("select * from tbsnbeli where faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'  and sn<>'-'")
            .Table = db.GetDatatable("select * from tbpembelian,tbdetailbeli where  tbpembelian.faktur=tbdetailbeli.faktur and tbdetailbeli.faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'")
            .PrintController = New Printing.StandardPrintController
            .Printer = Setting.PrinterStruk(Printer)
            If Preview = False Then
                CetakDokumen(lapor)
            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Reads tbmasuk/tbdetailmasuk as CetakFakturKeluar reads its own tables, but with the purchase
    ''' layout, the title "Pembelian" and no serial-number table.
    ''' </summary>
    Public Function CetakFakturMasuk(ByVal Faktur As String, Optional ByVal Preview As Boolean = False, Optional ByVal Printer As String = "") As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim Lapor As New clsFakturBeli
        With Lapor
            .Table = db.GetDatatable("select * from tbmasuk,tbdetailmasuk where  tbmasuk.faktur=tbdetailmasuk.faktur and tbdetailmasuk.faktur='" & MySqlHelper.EscapeString(If(Faktur, "")) & "'")
            .PrintController = New Printing.StandardPrintController
            .Printer = Setting.PrinterStruk(Printer)
            .Judul = "Pembelian"
            If Preview = False Then
                CetakDokumen(Lapor)
            Else
                Return Lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Sales report for the period tgl1 to tgl2 on the report printer preset. Mode and Filter are
    ''' passed through to clsReportJual unchanged.
    ''' </summary>
    Public Function CetakLaporJual(ByVal tgl1 As Date, ByVal tgl2 As Date, ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterLaporan.CurrentPreset
        Dim lapor As New clsReportJual
        With lapor
            .Printer = Setting.PrinterLaporan(Printer)
            .Tgl1 = tgl1
            .Tgl2 = tgl2
            .Mode = Mode
            .Filter = Filter
            ' Generate runs after printer, dates, Mode and Filter are assigned, so it builds the
            ' report from those values.
            .Generate()
            If Preview = False Then
                ' A print failure is caught and shown as a "printer not found" message. The
                ' function then returns Nothing, the same as a successful print.
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                ' In preview mode the report is also exported to Excel before the preview object
                ' is returned.
                .EksporToExcel()
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Purchase report: the same sequence as CetakLaporJual, but preview mode does not export to
    ''' Excel.
    ''' </summary>
    Public Function CetakLaporBeli(ByVal tgl1 As Date, ByVal tgl2 As Date, ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterLaporan.CurrentPreset
        Dim lapor As New clsReportBeli
        With lapor
            .Printer = Setting.PrinterLaporan(Printer)
            .Tgl1 = tgl1
            .Tgl2 = tgl2
            .Mode = Mode
            .Filter = Filter
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Product list on the report printer, built by clsCetakBarang from Mode and Filter.
    ''' </summary>
    Public Function CetakBarang(ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterLaporan.CurrentPreset
        Dim lapor As New clsCetakBarang
        With lapor
            .Printer = Setting.PrinterLaporan(Printer)
            .Mode = Mode
            .Filter = Filter
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try

            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Stock printout, which goes to the receipt printer preset rather than the report printer.
    ''' Filter2 is the only extra input and defaults to an empty string.
    ''' </summary>
    Public Function CetakStok(ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False, Optional ByVal Filter2 As String = "") As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim lapor As New clsCetakBarang
        With lapor
            .Printer = Setting.PrinterStruk(Printer)
            .Mode = Mode
            .Filter = Filter
            .Filter2 = Filter2
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Price list on the receipt printer. It uses the same class and steps as CetakStok, without
    ''' Filter2.
    ''' </summary>
    Public Function CetakHarga(ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterStruk.CurrentPreset
        Dim lapor As New clsCetakBarang
        With lapor
            .Printer = Setting.PrinterStruk(Printer)
            .Mode = Mode
            .Filter = Filter
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try

            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Barcode labels from a caller-supplied table. Note the parameter shift: Layout goes into the
    ''' report's Mode, and Mode goes into its Filter.
    ''' </summary>
    Public Function CetakBarcode(ByVal Layout As String, ByVal Mode As String, ByVal Table As DataTable, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterBarcode.CurrentPreset
        ' The return value is ignored. The call runs for its side effect of replacing an
        ' uninstalled printer name with the first installed printer before the next line reads the
        ' same preset.
        CheckPrinter(Setting.PrinterBarcode(Printer))

        Dim lapor As New clsCetakBarang
        With lapor
            .Printer = Setting.PrinterBarcode(Printer)
            .Mode = Layout
            .Filter = Mode
            .Table = Table
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Stock-out report on the report printer. Like the sales report, preview mode also exports to
    ''' Excel.
    ''' </summary>
    Public Function CetakLaporKeluar(ByVal tgl1 As Date, ByVal tgl2 As Date, ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterLaporan.CurrentPreset
        Dim lapor As New clsReportKeluar
        With lapor
            .Printer = Setting.PrinterLaporan(Printer)
            .Tgl1 = tgl1
            .Tgl2 = tgl2
            .Mode = Mode
            .Filter = Filter
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                .EksporToExcel()
                Return lapor.Preview
            End If
        End With
    End Function

    ''' <summary>
    ''' Stock-in report with the same steps as CetakLaporBeli, with no Excel export.
    ''' </summary>
    Public Function CetakLaporMasuk(ByVal tgl1 As Date, ByVal tgl2 As Date, ByVal Mode As String, ByVal Filter As String, Optional ByVal Printer As String = "", Optional ByVal Preview As Boolean = False) As clsPreview
        If Printer = "" Then Printer = Setting.PrinterLaporan.CurrentPreset
        Dim lapor As New clsReportMasuk
        With lapor
            .Printer = Setting.PrinterLaporan(Printer)
            .Tgl1 = tgl1
            .Tgl2 = tgl2
            .Mode = Mode
            .Filter = Filter
            .Generate()
            If Preview = False Then
                Try
                    CetakDokumen(lapor)
                Catch ex As Exception
                    MsgBox("Printer tidak ditemukan, silahkan atur printer pada menu pengaturan.", MsgBoxStyle.Exclamation, "Tidak Dapat Mencetak")
                End Try
            Else
                Return lapor.Preview
            End If
        End With
    End Function

End Module
