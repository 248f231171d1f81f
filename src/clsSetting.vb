Public Class clsSetting
    ''' <summary>
    ''' The single clsDatabase connection shared by this class and its nested classes through
    ''' Parent.dbSetting; every read and every Update in this file goes through it.
    ''' </summary>
    Dim dbSetting As New clsDatabase
    ''' <summary>
    ''' The field holds the encoded form. UserServer passes it through mdlGenerator.BacaKode when
    ''' read and stores mdlGenerator.TulisKode of the value when written.
    ''' </summary>
    Public sUserServer As String = ">,;gsk;pPG$.4tm5fz90468kf54'f[4f_+f0g5"
    ''' <summary>
    ''' Kept in encoded form like sUserServer. PassServer reads it through BacaKode and writes it
    ''' through TulisKode.
    ''' </summary>
    Public sPassServer As String = "g4-kb65m0g53-ik3sPI04,g53-ik309540=g54ef,hy-5k6,5-ka-0k\||lfe"
    ''' <summary>
    ''' A value assigned here goes through TulisKode before it is stored, and a read goes through
    ''' BacaKode, so the field never holds the value as it was passed in.
    ''' </summary>
    Property UserServer() As String
        Get
            Return mdlGenerator.BacaKode(sUserServer)
        End Get
        Set(ByVal value As String)
            sUserServer = mdlGenerator.TulisKode(value)
        End Set
    End Property
    Property PassServer() As String
        Get
            Return mdlGenerator.BacaKode(sPassServer)
        End Get
        Set(ByVal value As String)
            sPassServer = mdlGenerator.TulisKode(value)
        End Set
    End Property

    ''' <summary>
    ''' Connects to the settings database on localhost. Its name is mdlMain.IdAplikasi followed by
    ''' "_dbsetting", so an IdAplikasi of "kasir" gives "kasir_dbsetting". The order matters:
    ''' connect, create the database if CheckDatabase reports it missing, run the tbhelp script,
    ''' then fill that table from help.csv and cache it in mdlMain.dtHelp.
    ''' </summary>
    Sub New()
        With dbSetting
            .Server = "localhost"
            .UserID = mdlGenerator.BacaKode(UserServer)
            .Password = mdlGenerator.BacaKode(PassServer)
            .Database = mdlMain.IdAplikasi & "_dbsetting"
            .Port = mdlInfo.Port
            .Connect()
            ' Prompt is False here, so a first-run creation shows no message box at startup.
            If .CheckDatabase(.Database, False) = False Then CreateSetting(.Database, False)
            ' The tbhelp resource script runs on every start, before the CSV import that fills the
            ' table.
            dbSetting.Execute(My.Resources.tbhelp, True, True, True)
            ' Any failure in the import or the query is swallowed, for example a missing help.csv
            ' next to the executable. mdlMain.dtHelp then keeps whatever it held before.
            Try
                dbSetting.ImporCSVSilent("tbhelp", IO.Path.GetDirectoryName(Application.ExecutablePath) & "\help.csv")
                mdlMain.dtHelp = dbSetting.GetDatatable("select * from tbhelp")
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Builds the creation script from the dbsetting resource by replacing three placeholders.
    ''' "$$$$$" becomes the main database name (IdAplikasi &amp; "_dbutama"), "#####" becomes
    ''' IdAplikasi, and "*****" becomes mdlInfo.TelpCS. The script then runs on the shared
    ''' connection.
    ''' </summary>
    Private Sub CreateSetting(Optional ByVal dbName As String = "", Optional ByVal Prompt As Boolean = False)
        Dim query As String = Replace(Replace(Replace(My.Resources.dbsetting, "$$$$$", mdlMain.IdAplikasi & "_dbutama"), "#####", mdlMain.IdAplikasi), "*****", mdlInfo.TelpCS)
        dbSetting.Execute(query, True, False, True)
        ' The confirmation is shown only when the caller asks for it.
        If Prompt Then MsgBox("Database berhasil dibuat", MsgBoxStyle.Information, "Buat Database")
    End Sub

    ''' <summary>
    ''' All property setters in the nested classes write through this method, so every settings
    ''' statement runs with the same Execute flags.
    ''' </summary>
    Public Sub Update(ByVal query As String)
        dbSetting.Execute(query, False, True, True)
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value is escaped by MySqlHelper.EscapeString so
    ''' it can sit inside the single quotes of the concatenated statements; O'Neil becomes O\'Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' A snapshot of the first row of tbdatabase, taken at construction. The setters write to the
    ''' database first and then update the cached field, so the cache changes only if the statement
    ''' did not throw.
    ''' </summary>
    Public Class cDatabase
        Dim Parent As clsSetting
        Sub New(oParent As clsSetting)
            Parent = oParent
            With Parent.dbSetting
                .ExecuteReader("select * from tbdatabase", True)
                ' If tbdatabase has no rows, both fields stay Nothing and the getters return
                ' Nothing.
                If .Reader.HasRows = True Then
                    .Reader.Read()
                    sCurrentServer = .Reader("nama_server")
                    sCurrentDatabase = .Reader("nama_database")
                    .Reader.Close()
                End If
            End With
        End Sub
        Private sCurrentServer As String
        Property CurrentServer() As String
            Get
                Return sCurrentServer
            End Get
            Set(ByVal value As String)
                ' The statement has no WHERE clause, so every row of tbdatabase receives the new
                ' server name. The class treats the table as holding a single row.
                Parent.Update("update tbdatabase set nama_server='" & SqlText(value) & "'")
                sCurrentServer = value
            End Set
        End Property
        Private sCurrentDatabase As String
        Property CurrentDatabase() As String
            Get
                Return sCurrentDatabase
            End Get
            Set(ByVal value As String)
                Parent.Update("update tbdatabase set nama_database='" & SqlText(value) & "'")
                sCurrentDatabase = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Each call builds a new cDatabase, so each call reads tbdatabase again.
    ''' </summary>
    Public Function Database() As cDatabase
        Return New cDatabase(Me)
    End Function

    ''' <summary>
    ''' The shop profile. Description and phone number are cached from the first tbprofil row.
    ''' Banner and logo are image files beside the executable, not database values. Shop name and
    ''' address come from the licence data.
    ''' </summary>
    Public Class cProfil
        Dim Parent As clsSetting
        Sub New(oParent As clsSetting)
            Parent = oParent
            With Parent.dbSetting
                .ExecuteReader("select * from tbprofil", True)
                If .Reader.HasRows = True Then
                    .Reader.Read()
                    sKeterangan = .Reader("keterangan")
                    sTelepon = .Reader("Telp")
                    .Reader.Close()
                End If
            End With
        End Sub
        Private sKeterangan As String
        Property Keterangan() As String
            Get
                Return sKeterangan
            End Get
            Set(ByVal value As String)
                ' Like cDatabase, the statement has no WHERE clause and updates every tbprofil
                ' row.
                Parent.Update("update tbprofil set keterangan='" & SqlText(value) & "'")
                sKeterangan = value
            End Set
        End Property

        Private sTelepon As String
        Property Telepon() As String
            Get
                Return sTelepon
            End Get
            Set(ByVal value As String)
                Parent.Update("update tbprofil set Telp='" & SqlText(value) & "'")
                sTelepon = value
            End Set
        End Property

        ''' <summary>
        ''' Each read loads banner.jpg from the executable's folder through mdlTools.GetImage. The
        ''' setter writes the image to the same path, so a later read returns the new file.
        ''' </summary>
        Property Banner() As System.Drawing.Image
            Get
                Return mdlTools.GetImage(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\banner.jpg")
            End Get
            Set(value As System.Drawing.Image)
                mdlTools.WriteImage(value, IO.Path.GetDirectoryName(Application.ExecutablePath) & "\banner.jpg")
            End Set
        End Property

        ''' <summary>
        ''' Works like Banner but on logo.jpg in the executable's folder.
        ''' </summary>
        Property Logo() As System.Drawing.Image
            Get
                Return mdlTools.GetImage(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\logo.jpg")
            End Get
            Set(value As System.Drawing.Image)
                mdlTools.WriteImage(value, IO.Path.GetDirectoryName(Application.ExecutablePath) & "\logo.jpg")
            End Set
        End Property

        ''' <summary>
        ''' Read-only because the value comes from mdlLisensi.Lisensi, not from tbprofil.
        ''' </summary>
        ReadOnly Property NamaToko() As String
            Get
                ' A licence not yet activated holds empty strings, which BacaKode gives back as
                ' Nothing; the receipts split these texts, so they get "" instead.
                Return mdlLisensi.Lisensi.NamaUsaha & ""
            End Get
        End Property
        ReadOnly Property Alamat() As String
            Get
                Return mdlLisensi.Lisensi.AlamatUsaha & ""
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Returns a new cProfil each call, so tbprofil is read again every time.
    ''' </summary>
    Public Function Profil() As cProfil
        Return New cProfil(Me)
    End Function

    ''' <summary>
    ''' Manages the list of presets in one preset table, for example tbprinterstruk, and which
    ''' preset is current. The current preset is stored in the tbprinter row whose printer column
    ''' equals that table name. The values of a single preset are edited through cPrinter.
    ''' </summary>
    Public Class clsPrinter
        Dim Parent As clsSetting
        Dim Printer As String
        Dim Table As String
        ''' <summary>
        ''' Passes an empty string as the second argument of CheckDuplicateUpdate, whereas
        ''' cPrinter.CekPreset passes its own preset name.
        ''' </summary>
        Public Function CekPreset(oPreset As String) As Boolean
            Return Parent.dbSetting.CheckDuplicateUpdate(oPreset, "", "preset", Table)
        End Function
        Dim sCurrentPreset As String
        Sub New(ByVal oParent As clsSetting, ByVal oTable As String)
            Parent = oParent
            Table = oTable
            With Parent.dbSetting
                ' tbprinter is keyed by the preset table's name, so each printer kind has one
                ' current preset. If no row matches, sCurrentPreset stays Nothing.
                .ExecuteReader("select * from tbprinter where printer='" & Table & "'", True)
                If .Reader.HasRows = True Then
                    .Reader.Read()
                    sCurrentPreset = .Reader("preset")
                    .Reader.Close()
                End If
            End With
        End Sub

        ''' <summary>
        ''' When CekPreset returns False for the cached name, the getter takes the preset column of
        ''' the first row of Table. It assigns that name through the setter, which also writes it to
        ''' tbprinter, and then returns it. If Table has no rows, the (0) index throws.
        ''' </summary>
        Property CurrentPreset() As String
            Get
                If CekPreset(sCurrentPreset) = False Then
                    Me.CurrentPreset = Parent.dbSetting.GetDatatable("select preset from " & Table)(0)("preset")
                End If
                Return sCurrentPreset
            End Get
            Set(ByVal value As String)
                ' Writes only the tbprinter row for this table, then updates the cache.
                Parent.Update("update tbprinter set preset='" & SqlText(value) & "' where printer='" & Table & "'")
                sCurrentPreset = value
            End Set
        End Property
        ''' <summary>
        ''' Kirim List Preset printer ke combo box
        ''' </summary>
        ''' <param name="c">Combo box</param>
        ''' <remarks></remarks>
        Sub PresetToCombobox(ByVal c As ComboBox)
            ' Binds the preset names and then sets Text to the cached current preset. This uses
            ' the field, not the CurrentPreset getter, so the first-row fallback does not run
            ' here.
            c.DataSource = Parent.dbSetting.GetDatatable("select preset from " & Table)
            c.DisplayMember = "preset"
            c.Text = sCurrentPreset
        End Sub
        ''' <summary>
        ''' Kirim List Nama Printer ke combobox
        ''' </summary>
        ''' <param name="c"></param>
        ''' <remarks></remarks>
        Sub ListPrinterToCombobox(ByVal c As ComboBox)
            c.Items.Clear()
            For Each i As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                c.Items.Add(i)
            Next
            ' If no printer is installed the list is empty, and setting index 0 throws
            ' ArgumentOutOfRangeException.
            c.SelectedIndex = 0
        End Sub
        ''' <summary>
        '''  Kirim Nama Family Font Yang Ada Dikomputer Ke comboBox
        ''' </summary>
        ''' <param name="c">Combo box</param>
        ''' <remarks></remarks>
        Sub ListFontFamilyToCombobox(ByVal c As ComboBox)
            c.Items.Clear()
            For Each i As FontFamily In System.Drawing.FontFamily.Families
                ' Lets the UI process messages while many font families are added one by one.
                Application.DoEvents()
                c.Items.Add(i.Name)
            Next
            c.SelectedIndex = 0
        End Sub
        ''' <summary>
        ''' Memasukan Preset printer baru 
        ''' </summary>
        ''' <param name="NamaPreset"></param>
        ''' <remarks></remarks>
        Sub addPreset(ByVal NamaPreset As String)
            ' Inserts a copy of the first row of the table, then sets the preset column on one row
            ' chosen by LIMIT 1. A copy is made only when the table already holds at least one
            ' row.
            Dim query As String = "insert into {0}  select * from {0} limit 1;update {0} set preset='{1}'  limit 1;"
            query = String.Format(query, Table, SqlText(NamaPreset))
            Parent.Update(query)
        End Sub
        ''' <summary>
        ''' Menghapus preset printer
        ''' </summary>
        ''' <param name="NamaPreset"></param>
        ''' <remarks></remarks>
        Sub deletePreset(ByVal NamaPreset As String)
            ' Any error from the delete is swallowed, so the caller gets no signal that the preset
            ' still exists.
            Try
                Parent.Update("delete from " & Table & " where preset='" & SqlText(NamaPreset) & "'")
            Catch ex As Exception
            End Try
        End Sub
    End Class
    ''' <summary>
    ''' Each printer kind has two overloads. With a preset name it returns a cPrinter that edits
    ''' that preset's row. Without one it returns a clsPrinter that manages the preset list.
    ''' Receipt, report and barcode presets live in tbprinterstruk, tbprinterLaporan and
    ''' tbprinterBarcode.
    ''' </summary>
    Public Function PrinterStruk(ByVal sPreset As String) As cPrinter
        Return New cPrinter(Me, "tbprinterstruk", sPreset)
    End Function
    Public Function PrinterStruk() As clsPrinter
        Return New clsPrinter(Me, "tbprinterstruk")
    End Function
    Public Function PrinterLaporan(ByVal sPreset As String) As cPrinter
        Return New cPrinter(Me, "tbprinterLaporan", sPreset)
    End Function
    Public Function PrinterLaporan() As clsPrinter
        Return New clsPrinter(Me, "tbprinterLaporan")
    End Function
    Public Function PrinterBarcode(ByVal sPreset As String) As cPrinter
        Return New cPrinter(Me, "tbprinterBarcode", sPreset)
    End Function
    Public Function PrinterBarcode() As clsPrinter
        Return New clsPrinter(Me, "tbprinterBarcode")
    End Function
    ''' <summary>
    ''' Holds one preset row of a preset table. The constructor loads every column into private
    ''' fields. Each setter rewrites one column with WHERE preset equal to the current Preset and
    ''' then updates its field. The Printing region turns the stored margins and size into drawing
    ''' units through toPoint.
    ''' </summary>
    Public Class cPrinter

        Dim Parent As clsSetting
        Dim Table As String
        WithEvents Dokumen As New System.Drawing.Printing.PrintDocument
#Region " Database "
        ''' <summary>
        ''' Passes this instance's own Preset as the second argument, unlike clsPrinter.CekPreset,
        ''' which passes an empty string.
        ''' </summary>
        Public Function CekPreset(oPreset As String) As Boolean
            Return Parent.dbSetting.CheckDuplicateUpdate(oPreset, Preset, "preset", Table)
        End Function
        Private sPreset As String
        Property Preset() As String
            Get
                Return sPreset
            End Get
            Set(ByVal value As String)
                ' The WHERE clause reads Preset before sPreset is replaced, so the rename matches
                ' the row under its old name. The other setters then match the new name.
                Parent.Update("update " & Table & "  set preset='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                sPreset = value
            End Set
        End Property

        Private sNamaPrinter As String
        Property NamaPrinter() As String
            Get
                ' Returns the stored name only if it is among the installed printers. Otherwise it
                ' returns the last installed printer. With no printers, Count - 1 is -1 and the
                ' index throws.
                For Each ip As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If ip = sNamaPrinter Then Return sNamaPrinter
                Next
                Return System.Drawing.Printing.PrinterSettings.InstalledPrinters(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1)
            End Get
            Set(ByVal value As String)
                Parent.Update("update " & Table & "  set nama='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                sNamaPrinter = value
            End Set
        End Property
        Private sFontFamily As String
        Property FontFamily() As String
            Get
                Return sFontFamily
            End Get
            Set(ByVal value As String)
                Parent.Update("update " & Table & "  set family='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                sFontFamily = value
            End Set
        End Property
        Private sFontSize As String
        Property FontSize() As String
            Get
                Return sFontSize
            End Get
            Set(ByVal value As String)
                Parent.Update("update " & Table & "  set size='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                sFontSize = value
            End Set
        End Property
        Private sMargins As Drawing.Printing.Margins
        Property Margins() As Drawing.Printing.Margins
            Get
                Return sMargins
            End Get
            Set(ByVal value As Drawing.Printing.Margins)
                ' The four margins are integers and are concatenated without escaping. All four
                ' columns change in one statement, and the cached Margins is replaced only after
                ' it succeeds.
                Parent.Update("update " & Table & "  set kiri='" & value.Left & "',kanan='" & value.Right & "',atas='" & value.Top & "', bawah='" & value.Bottom & "' where preset='" & SqlText(Preset) & "'")
                sMargins = value
            End Set
        End Property
        Private sUkuran As Drawing.Size
        Property Ukuran() As Drawing.Size
            Get
                Return sUkuran
            End Get
            Set(ByVal value As Drawing.Size)
                ' Width and height are saved in a single statement, then cached as a Drawing.Size.
                Parent.Update("update " & Table & "  set lebar='" & value.Width & "',tinggi='" & value.Height & "' where preset='" & SqlText(Preset) & "'")
                sUkuran = value
            End Set
        End Property
        Private sFooter As String
        Property Footer() As String
            Get
                Return sFooter
            End Get
            Set(ByVal value As String)
                ' From this setter on, database errors are swallowed. Because the field is
                ' assigned after Update, a failed write leaves the previously cached value in
                ' place.
                Try
                    Parent.Update("update " & Table & "  set footer='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                    sFooter = value
                Catch ex As Exception
                End Try
            End Set
        End Property
        Private sLogo As Boolean
        Property Logo() As Boolean
            Get
                Return sLogo
            End Get
            Set(ByVal value As Boolean)
                Try
                    ' The Boolean is concatenated as its string form, True or False.
                    Parent.Update("update " & Table & "  set logo='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sLogo = value
                Catch ex As Exception
                End Try
            End Set
        End Property
        Private sMode As String
        Property Mode() As String
            Get
                Return sMode
            End Get
            Set(ByVal value As String)
                Try
                    Parent.Update("update " & Table & "  set mode='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                    sMode = value
                Catch ex As Exception
                End Try
            End Set
        End Property
        Private sShowHarga As Boolean
        Property ShowHarga() As Boolean
            Get
                Return sShowHarga
            End Get
            Set(ByVal value As Boolean)
                Try
                    Parent.Update("update " & Table & "  set harga='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sShowHarga = value
                Catch ex As Exception
                End Try
            End Set
        End Property

        Private sShowNamaProduk As Boolean
        Property ShowNamaProduk() As Boolean
            Get
                Return sShowNamaProduk
            End Get
            Set(ByVal value As Boolean)
                Try
                    Parent.Update("update " & Table & "  set produk='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sShowNamaProduk = value
                Catch ex As Exception
                End Try
            End Set
        End Property

        Private sShowNamaToko As Boolean
        Property ShowNamaToko() As Boolean
            Get
                Return sShowNamaToko
            End Get
            Set(ByVal value As Boolean)
                Try
                    Parent.Update("update " & Table & "  set toko='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sShowNamaToko = value
                Catch ex As Exception
                End Try
            End Set
        End Property

        Private sShowKode As Boolean
        Property ShowKode() As Boolean
            Get
                Return sShowKode
            End Get
            Set(ByVal value As Boolean)
                Try
                    Parent.Update("update " & Table & "  set kode='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sShowKode = value
                Catch ex As Exception
                End Try
            End Set
        End Property
        Private sNamaToko As String
        Property NamaToko() As String
            Get
                Return sNamaToko
            End Get
            Set(ByVal value As String)
                Try
                    Parent.Update("update " & Table & "  set NamaToko='" & SqlText(value) & "' where preset='" & SqlText(Preset) & "'")
                    sNamaToko = value
                Catch ex As Exception
                End Try
            End Set
        End Property
        Private sBarcodeSize As Integer
        Property BarcodeSize() As Integer
            Get
                Return sBarcodeSize
            End Get
            Set(ByVal value As Integer)
                Try
                    ' The integer is written as its decimal text. The constructor uses 20 when the
                    ' column is NULL.
                    Parent.Update("update " & Table & "  set BarcodeSize='" & value & "' where preset='" & SqlText(Preset) & "'")
                    sBarcodeSize = value
                Catch ex As Exception
                End Try
            End Set
        End Property

#End Region

#Region " Printing "
        ''' <summary>
        ''' Print Dokumen
        ''' </summary>
        ''' <param name="sPrinter">Nama Printer</param>
        ''' <remarks></remarks>
        Sub TestPrint(sPrinter As String)
            ' Any error while setting the printer or printing is ignored, and the following
            ' statements still run.
            On Error Resume Next
            With Dokumen
                .PrinterSettings.PrinterName = sPrinter
                ' StandardPrintController sends the job without the progress dialog that the
                ' default controller shows.
                .PrintController = New System.Drawing.Printing.StandardPrintController()
                CetakDokumen(Dokumen)
            End With
        End Sub

        ''' <summary>
        ''' Draws one fixed line of text in 12-point Times New Roman, black, at the top-left of the
        ''' page. HasMorePages is left False, so the job is a single page.
        ''' </summary>
        Private Sub Dokumen_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles Dokumen.PrintPage
            ' With, not Using: the print job still ends the page on this Graphics (under Mono a
            ' disposed one ends the program).
            With e.Graphics
                Using f As New Font("times new roman", 12)
                    Using s As New SolidBrush(Color.Black)
                        .DrawString("tes print by Welnovex Program", f, s, 0, 0)
                    End Using
                End Using
            End With
        End Sub
        ''' <summary>
        ''' Left margin in drawing units through toPoint, or 0 if that throws. Y, R and B below work
        ''' the same way for the top, right and bottom margins.
        ''' </summary>
        Public ReadOnly Property X() As Integer
            Get
                Try
                    Return toPoint(Margins.Left)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property
        Public ReadOnly Property Y() As Integer
            Get
                Try
                    Return toPoint(Margins.Top)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property
        Public ReadOnly Property R() As Integer
            Get
                Try
                    Return toPoint(Margins.Right)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property
        Public ReadOnly Property B() As Integer
            Get
                Try
                    Return toPoint(Margins.Bottom)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Paper width through toPoint. A stored width of 58 gives 58 × 3.8 = 220.4, which becomes
        ''' 220. If that throws, the result is 210.
        ''' </summary>
        Public ReadOnly Property W() As Integer
            Get
                Try
                    Return toPoint(Ukuran.Width)
                Catch ex As Exception
                    Return 210
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Width minus both side margins, each converted separately, so rounding applies to every
        ''' term. With width 58 and margins of 2: 220 − 8 − 8 = 204, since 2 × 3.8 = 7.6 rounds to
        ''' 8. If that throws, the result is 200.
        ''' </summary>
        Public ReadOnly Property IW() As Integer
            Get
                Try
                    Return toPoint(Ukuran.Width) - toPoint(Margins.Right) - toPoint(Margins.Left)
                Catch ex As Exception
                    Return 200
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Paper height through toPoint, or 290 if that throws.
        ''' </summary>
        Public ReadOnly Property H() As Integer
            Get
                Try
                    Return toPoint(Ukuran.Height)
                Catch ex As Exception
                    Return 290
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Height minus top and bottom margins, each converted and rounded on its own as in IW. If
        ''' that throws, the result is 280.
        ''' </summary>
        Public ReadOnly Property IH() As Integer
            Get
                Try
                    Return toPoint(Ukuran.Height) - toPoint(Margins.Top) - toPoint(Margins.Bottom)
                Catch ex As Exception
                    Return 280
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Nothing becomes 0. The value is converted with CInt and multiplied by 3.8, and the
        ''' Double result becomes an Integer on return. VB rounds to the nearest integer, with ties
        ''' to even: 5 gives 19 and 3 gives 11.4, which becomes 11.
        ''' </summary>
        Private Function toPoint(n As Object) As Integer
            If IsNothing(n) Then n = 0
            n = CInt(n)
            Return n * 3.8
        End Function

#End Region

        Sub New(ByVal oParent As clsSetting, ByVal oTable As String, ByVal oPreset As String)
            Parent = oParent
            Table = oTable
            With Parent.dbSetting
                .ExecuteReader("select * from tbprinter where printer='" & Table & "'")
            End With
            With Parent.dbSetting
                ' Loads the row whose preset column equals the escaped name. If no row matches,
                ' every field keeps its default: Nothing for strings and sizes, False for flags, 0
                ' for BarcodeSize.
                .ExecuteReader("select * from " & Table & " where preset='" & SqlText(oPreset) & "'")
                If .Reader.HasRows = True Then
                    .Reader.Read()
                    sPreset = .Reader("preset")

                    sNamaPrinter = .Reader("nama")
                    sFontFamily = .Reader("family")
                    sFontSize = .Reader("Size")
                    ' Margins takes left, right, top and bottom in that order, matching the kiri,
                    ' kanan, atas and bawah columns.
                    sMargins = New Drawing.Printing.Margins(.Reader("kiri"), .Reader("kanan"), .Reader("atas"), .Reader("bawah"))
                    sUkuran = New Drawing.Size(.Reader("lebar"), .Reader("tinggi"))
                    ' The setters store a flag as 'True'/'False'; CBool reads that text as well as
                    ' a number (1 or -1 is True, 0 False).
                    sLogo = CBool(.Reader("logo"))
                    sMode = .Reader("mode")
                    sShowHarga = CBool(.Reader("harga"))
                    sShowNamaProduk = CBool(.Reader("produk"))
                    sShowNamaToko = CBool(.Reader("toko"))
                    sShowKode = CBool(.Reader("kode"))
                    sFooter = .Reader("footer").ToString
                    ' NULL columns get defaults: an empty NamaToko and a BarcodeSize of 20.
                    sNamaToko = IIf(.Reader("NamaToko") Is DBNull.Value, "", .Reader("NamaToko"))
                    sBarcodeSize = IIf(.Reader("BarcodeSize") Is DBNull.Value, 20, .Reader("BarcodeSize"))
                    .Reader.Close()
                End If

            End With
        End Sub
    End Class

End Class
