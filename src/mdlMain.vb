Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports MySql.Data.MySqlClient

''' <summary>
''' Starts the shop's local MySQL server and connects the shared db helper, and also writes stock
''' movement rows and posts the shop profile to a remote service. Start drives startup in a fixed
''' order. If the server executable is missing it extracts the bundled archive to the home drive. It
''' then opens a hidden cmd.exe and sets the paths and culture. If the server is not running it
''' sends an install-and-start command, then pumps messages until the shell output handler clears
''' ProsesCMD. Last, it loads settings and connects. ProsesCMD is the only state shared between the
''' shell reader thread and the UI thread.
''' </summary>
Module mdlMain
    Private Delegate Sub InvokeWithString(ByVal text As String)
    Public MySqlBinDir, PublicDir, SystemFolderDir, TempDir, DesktopDir As String
    Public db As New clsDatabase
    Public ToolTips As New ToolTip
    Public Setting As clsSetting
    Private psi As ProcessStartInfo
    Public cmd As Process
    Public ProsesCMD As Boolean = False
    Dim SystemFolder As String
    Private FS As Microsoft.VisualBasic.MyServices.FileSystemProxy = My.Computer.FileSystem
    Public VersiPembaruan As String = "0.0.0.1"
    Public IdAplikasi As String = "YOUR_APP_ID"
    Public IdAktifasi As String = "C"
    Public Konfig As clsConfig
    Public dtHelp As DataTable
    Public Leveling As New clsLevel
    Public ArrFrm As Form() = {frmProduk, frmCustomer, frmSupplier, frmKategori, frmPenjualan, frmMasuk, frmKeluar, frmPembelian, frmLaporJual}
    Public arrDB As String() = {My.Resources.tbcustomer, My.Resources.tbsupplier, My.Resources.tbsupplier_insert, My.Resources.tbproduk, My.Resources.tbsnproduk, My.Resources.tbkategori, My.Resources.tbpenjualan, My.Resources.tbpembelian, My.Resources.tbmasuk, My.Resources.tbkeluar, My.Resources.tbmutasi, My.Resources.tbvendor, My.Resources.tbconf, My.Resources.tbhelp, My.Resources.tblevel, My.Resources.tbpulsa, My.Resources.tbriwayatpulsa}
    Public InternetAccess As Boolean

#Region "Zona Database"
    ''' <summary>
    ''' Stages a new row on the shared db helper and returns whatever Update("tbmutasi") returns.
    ''' The date and time use explicit patterns, so the id-ID culture set at startup does not change
    ''' their form. The quantity goes into the column whose name is passed in akses.
    ''' </summary>
    Public Function SetMutasi(ByVal nmr As String, ByVal idproduk As String, ByVal akses As String, ByVal qty As Integer) As String
        With db
            .Add()
            .Items("tanggal", Format(Today, "yyyy-MM-dd"), False)
            .Items("waktu", Format(TimeOfDay, "HH:mm:ss"), False)
            .Items("id_produk", idproduk, False)
            .Items("nomer", nmr, False)
            .Items(akses, CStr(qty), False)
            Return .Update("tbmutasi")
        End With
    End Function
    ''' <summary>
    ''' Returns Nothing when tbprofil on the licence database has no rows. Otherwise it stages the
    ''' first profile row plus licence and machine data on dblisensi, takes the text
    ''' Update("tbtoko") returns, and posts it to the service. The service's reply is the result.
    ''' </summary>
    Function KirimProfil() As String
        Dim pd As Uri = New Uri("http://project.example/service/profil.php")
        Dim perintah As String = ""
        Dim data() As Byte

        With mdlLisensi.dblisensi
            Dim x As DataTable
            Dim r As DataRow
            x = .GetDatatable("select * from tbprofil")

            If x.Rows.Count = 0 Then Return Nothing

            r = x.Rows(0)
            .Add()
            .Items("nama_toko", CStr(r("nama_toko")), False)
            ' Address and phone each carry the database value and the Setting profile value joined
            ' by "|"; for example "A" and "B" become "A|B".
            .Items("alamat_toko", CStr(r("alamat") & "|" & Setting.Profil.Alamat), False)
            .Items("telp", CStr(r("telp") & "|" & Setting.Profil.Telepon), False)
            .Items("nama_aplikasi", NamaAplikasi, False)
            .Items("sn_pc", mdlLisensi.GetDriveSerialNumber, False)
            .Items("status", mdlLisensi.Lisensi.Status, False)
            .Items("sisa_trial", mdlLisensi.Lisensi.SisaTrial, False)

            perintah = .Update("tbtoko")
        End With


        ' The whole body is one form field named perintah holding the text built above.
        data = System.Text.Encoding.UTF8.GetBytes("perintah=" & perintah)

        Return SendRequest(pd, data, "application/x-www-form-urlencoded", "POST")
    End Function
    ''' <summary>
    ''' Writes the body, then reads the entire reply as one string. Network errors are not caught
    ''' here, so they reach the caller. ContentLength is set to the exact byte count that is
    ''' written.
    ''' </summary>
    Private Function SendRequest(ByVal uri As Uri, ByVal jsonDataBytes As Byte(), ByVal contentType As String, ByVal method As String) As String
        Dim response As String 'hasil
        ' Lets the UI repaint before the blocking request runs.
        Application.DoEvents()

        Dim Request As WebRequest = WebRequest.Create(uri)
        Request.ContentLength = jsonDataBytes.Length
        Request.ContentType = contentType
        Request.Method = method

        Using requestStream As Stream = Request.GetRequestStream()
            requestStream.Write(jsonDataBytes, 0, jsonDataBytes.Length)
            ' The body must be complete before GetResponse sends the request.
            requestStream.Close()

            Using responseStream As Stream = Request.GetResponse().GetResponseStream()
                Using responseReader As StreamReader = New StreamReader(responseStream)
                    response = responseReader.ReadToEnd()
                End Using
            End Using
        End Using

        Return response
    End Function

#End Region


#Region "Zona Startup"
    Sub Start()
        mdlTools.LoadingIn("Memuat " & NamaAplikasi & " (" & VersiPembaruan & ")")
        ' SystemFolder holds %homedrive%, for example "C:", so the check below looks for
        ' "C:\MasterDb\bin\mysqld-jp.exe".
        Dim WS As Object = CreateObject("WScript.Shell") : SystemFolder = WS.ExpandEnvironmentStrings("%homedrive%") : Dim Temp As Object = WS.ExpandEnvironmentStrings("%temp%")
        Dim ProcessID() As Process
        Dim currentProcess As Process

        If Not FS.FileExists(String.Format("{0}\MasterDb\bin\mysqld-jp.exe", SystemFolder)) Then
            ' Ends any running copy of the server so that no process holds the files while the
            ' archive is extracted over them.
            ProcessID = Process.GetProcessesByName("mysqld-jp")
            For Each currentProcess In ProcessID
                currentProcess.Kill()
            Next

            SyncLock frmLogin
                FS.WriteAllBytes(Temp & "\db.cab", My.Resources.db, False)
                ' extrac32 overwrites without asking (/y) and extracts everything (/e) into the
                ' folder given by /l. Window style 0 hides it, and True makes Run wait until
                ' extraction ends.
                WS.Run(String.Format("extrac32.exe  /y /a /e /l ""{0}\MasterDb"" ""{1}\db.cab""", SystemFolder, Temp), 0, True)
                ' A failed delete of the temporary archive is ignored, so startup continues.
                Try
                    FS.DeleteFile(Temp & "\db.cab")
                Catch ex As Exception


                End Try
            End SyncLock
        End If

        ' building must run before CheckServer, because ConnectServer writes to the shell's
        ' standard input.
        building()
        GetDir()
        SetRegion()
        CheckServer()
        ' Exits at once when CheckServer found the server already running. Otherwise it keeps
        ' pumping messages until Sync_Output sees one of its marker lines.
        Do Until ProsesCMD = False
            Application.DoEvents()
        Loop
        ' Setting must exist before ConnectDatabase, which reads the server, credentials and
        ' database name from it.
        Setting = New clsSetting
        ConnectDatabase()
        mdlTools.LoadingOut()
    End Sub
    ''' <summary>
    ''' Fills the public path fields from the environment; a home drive of "C:" gives MySqlBinDir
    ''' "C:\appjp\db\bin".
    ''' </summary>
    Sub GetDir()
        Dim WS As Object = CreateObject("WScript.Shell")
        PublicDir = WS.ExpandEnvironmentStrings("%Public%")
        SystemFolderDir = WS.ExpandEnvironmentStrings("%homedrive%")
        TempDir = WS.ExpandEnvironmentStrings("%temp%")
        DesktopDir = WS.SpecialFolders("desktop")
        MySqlBinDir = SystemFolderDir & "\appjp\db\bin"
    End Sub
    Sub SetRegion()
        ' The currency symbol is read before the culture is switched, so SimbolKurs keeps the
        ' symbol of the culture in effect at launch.
        SimbolKurs = NumberFormatInfo.CurrentInfo.CurrencySymbol
        Dim ci As New CultureInfo("id-ID")
        ' Times go to MySQL as Format(..., "HH:mm:ss"), so ':' stays the separator as in Windows'
        ' id-ID (Mono's id-ID data has '.', and MySQL reads "03.31.26" as 00:00:03); the time
        ' patterns follow, so dates turned into text (DateValue(tgl.Value)) still read back.
        ci.DateTimeFormat.TimeSeparator = ":"
        ci.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        ci.DateTimeFormat.ShortTimePattern = "HH:mm"
        ' Only the current thread's culture changes; other threads keep their own.
        Thread.CurrentThread.CurrentCulture = ci
    End Sub
    ''' <summary>
    ''' Any process named mysqld-jp counts as a running server.
    ''' </summary>
    Sub CheckServer()
        Dim ProcessID() As Process = Process.GetProcessesByName("mysqld-jp")

        If ProcessID.Count = 0 Then
            ConnectServer()
        Else
            ProsesCMD = False
        End If

    End Sub
    ''' <summary>
    ''' Starts a hidden cmd.exe with all three streams redirected. Output and error lines arrive one
    ''' by one on background threads through Async_Data_Received.
    ''' </summary>
    Sub building()
        psi = New ProcessStartInfo("cmd.exe")
        ' Set encoding for output and error output
        ' MS-DOS is using OEM code pages depending on the language setting
        Dim encodingDOS = Encoding.GetEncoding(CultureInfo.CurrentUICulture.TextInfo.OEMCodePage)
        With psi
            .UseShellExecute = False
            .RedirectStandardError = True
            .RedirectStandardOutput = True
            .RedirectStandardInput = True
            .CreateNoWindow = True
            .StandardOutputEncoding = encodingDOS
            .StandardErrorEncoding = encodingDOS
        End With

        ' Both handlers are attached before Start so that no early output line is missed.
        cmd = New Process With {.StartInfo = psi, .EnableRaisingEvents = True}

        AddHandler cmd.ErrorDataReceived, New DataReceivedEventHandler(AddressOf Async_Data_Received)
        AddHandler cmd.OutputDataReceived, New DataReceivedEventHandler(AddressOf Async_Data_Received)

        ' Start process and BeginOutput / ErrorReadLine
        cmd.Start()
        ' Asynchronous reading can only begin after the process has started.
        cmd.BeginOutputReadLine()
        cmd.BeginErrorReadLine()
    End Sub
    Sub Write(ByVal str As String)
        cmd.StandardInput.WriteLine(str)
    End Sub
    Private Sub Async_Data_Received(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        Sync_Output(e.Data)
    End Sub
    ''' <summary>
    ''' Whole-line match against three texts: the echo marker from ConnectServer, and two net start
    ''' messages that also mean nothing more will happen. When a stream ends, e.Data is Nothing,
    ''' which VB compares as an empty string, so no exception occurs. The flag is set from a reader
    ''' thread and polled by Start on the UI thread.
    ''' </summary>
    Private Sub Sync_Output(ByVal text As String)
        If text = "---end---" Or text = "The requested service has already been started." Or text = "The service name is invalid." Then
            ProsesCMD = False
        End If
    End Sub
    Sub ConnectServer()
        ' The flag is raised before the command is written, so Start waits even if a marker line
        ' arrives quickly.
        ProsesCMD = True
        ' The first command, such as "C:", switches the drive. Because & runs the next step even
        ' when the previous one failed, net start runs even if install fails, and "---end---" is
        ' always echoed.
        Write(String.Format("{0} && cd ""{0}\masterdb\bin"" && mysqld-jp --install ""mysqld-jp"" --defaults-file={0}\masterdb\bin\my.ini & net start mysqld-jp & echo ---end---", SystemFolder))
    End Sub
    ''' <summary>
    ''' Credentials are stored encoded in Setting and are decoded with BacaKode before use. A
    ''' missing database is created; an existing one is loaded.
    ''' </summary>
    Sub ConnectDatabase()
        With db
            .Server = Setting.Database.CurrentServer
            .UserID = BacaKode(Setting.UserServer)
            .Password = BacaKode(Setting.PassServer)
            .Database = Setting.Database.CurrentDatabase
            .Port = CStr(Port)
            .Connect()

            If Not .CheckDatabase(.Database, False) Then
                CreateDatabase(.Database, False)
            Else
                LoadDatabase()
            End If
        End With
    End Sub
#End Region

End Module
