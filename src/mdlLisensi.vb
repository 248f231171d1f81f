Imports MySql.Data.MySqlClient
''' <summary>
''' Loads this PC's licence record from a local MySQL database, ties it to the system drive's serial
''' number, stores the install date on first run, and then refreshes a status label every second
''' with the trial or licence state. SetLisensi fills the shared Lisensi object and starts its
''' timer, so StatusInfo should be assigned before the ticks are to show anything. For activation,
''' GetRegistrasi builds a 12-digit number from the product code and drive serial. StrSplit groups
''' it in fours, GetAktifasi turns the groups into the expected code, and SubmitAktifasi compares
''' the typed parts against it.
''' </summary>
Module mdlLisensi
    Public Lisensi As New clsLisensi
    Public dblisensi As New clsDatabase
    ''' <summary>
    ''' ArrHrf1 and ArrHrf2 pair letters by index: a letter's position in ArrHrf1 picks the letter
    ''' at the same position in ArrHrf2, e.g. "A" (0) gives "Q" and "C" (2) gives "E".
    ''' </summary>
    Public ArrHrf1() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Z"}
    Public ArrHrf2() As String = {"Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P", "A", "S", "D", "F", "G", "H", "J", "K", "L", "Z", "X", "C", "V", "B", "N", "M"}
    Public FirstUse As Boolean = True
    Public Class clsLisensi
        Public NamaUsaha As String
        Public AlamatUsaha As String
        Public TanggalInstal As String = "01/01/2019"
        Public MasaAktif As String = 10
        Public Status As String
        Public StatusInfo As Label
        Private WithEvents timer As New Timer
        ''' <summary>
        ''' Days of trial left: MasaAktif minus days since TanggalInstal. With MasaAktif 10 and
        ''' install five days ago it gives 5; a clock set before the install date gives more than
        ''' MasaAktif.
        ''' </summary>
        Public Function SisaTrial() As String
            Return (MasaAktif - DateDiff("d", DateValue(TanggalInstal), Today))
        End Function
        Public Sub Run()
            timer.Interval = 1000
            timer.Enabled = True
        End Sub
        Public Sub StopTimer()
            timer.Enabled = False
            StatusInfo.Dispose()
        End Sub
        Private Sub timer_Tick(sender As Object, e As System.EventArgs) Handles timer.Tick
            Dim Lbl As String
            With Lisensi
                If .Status <> "AKTIF" Then
                    ' Equivalent to SisaTrial <= 0, meaning the trial is used up.
                    If .MasaAktif - .SisaTrial >= .MasaAktif Then
                        Lbl = "Versi Trial - Masa Aktif Habis. Aplikasi Dikunci!"
                    Else
                        ' True only when today is before the install date. A clock three days
                        ' behind gives 13 - 10 = 3 days reported.
                        If .SisaTrial - .MasaAktif > 0 Then
                            Lbl = "Versi Trial - Tanggal Telah Dimundurkan " & .SisaTrial - .MasaAktif & " Hari. Aplikasi Dikunci!"
                        Else
                            Lbl = "Versi Trial - Masa Aktif Sisa " & .SisaTrial() & " Hari."
                        End If
                    End If
                Else
                    Lbl = "Lisenced to " & .NamaUsaha
                End If

                ' Exceptions from the label, e.g. when it is unset or disposed after StopTimer,
                ' are swallowed so the timer keeps running.
                Try
                    StatusInfo.Text = Lbl
                Catch ex As Exception
                End Try
            End With
        End Sub
    End Class
    Public Sub SetLisensi()
        With dblisensi
            .Server = "localhost"
            ' Credentials are stored encoded and decoded by BacaKode at connect time.
            .UserID = BacaKode(">,;gsk;pPG$.4tm5fz90468kf54'f[4f_+f0g5")
            .Password = BacaKode("g4-kb65m0g53-ik3sPI04,g53-ik309540=g54ef,hy-5k6,5-ka-0k\||lfe")
            .Port = CStr(Port)
            .Database = "mysql"
            .Connect()
            ' Runs the licence database script with every "jp001" replaced by IdAplikasi
            ' (case-insensitive), then reads the licence table.
            .Reader = .ExecuteReader(
            Replace(My.Resources.dblisensi, "jp001", IdAplikasi, 1, -1, CompareMethod.Text) & "use " & IdAplikasi & "_dblisensi;select * from tblisensi;", True)
            If .Reader.HasRows Then
                .Reader.Read()
                Lisensi.NamaUsaha = Replace(BacaKode(.Reader("nama_usaha")), "\", "") & ""
                Lisensi.AlamatUsaha = BacaKode(.Reader("alamat_usaha")) & ""
                Lisensi.TanggalInstal = BacaKode(.Reader("tanggal_instal"))
                ' The serial check applies only once an install date exists, so a fresh record
                ' passes and gets bound below.
                If Lisensi.TanggalInstal <> "" And BacaKode(.Reader("serihd")) <> GetDriveSerialNumber() Then
                    MsgBox("Database ini tidak dapat digunakan di pc lain!", MsgBoxStyle.Exclamation, "Kesalahan Fatal")
                    End
                End If
                Lisensi.MasaAktif = BacaKode(.Reader("masa_aktif"))
                Lisensi.Status = BacaKode(.Reader("status"))

                .Reader.Dispose()
            End If


            .Database = IdAplikasi & "_dblisensi"
            ' First run: stamps today's date and this drive's serial, both encoded, on every row
            ' of tblisensi.
            If Lisensi.TanggalInstal = "" Then
                .Execute(String.Format("update tblisensi set tanggal_instal='{0}' ,masa_aktif='{1}',serihd='{2}';",
              TulisKode(Format(Today(), "dd/MM/yyyy")), MasaAktif, TulisKode(GetDriveSerialNumber())), True, True, True)
                Lisensi.TanggalInstal = Format(Today(), "dd/MM/yyyy")
                Lisensi.MasaAktif = MasaAktif
            End If

            ' Only a stored "ACTIVE" becomes "AKTIF", the value the timer checks; anything else,
            ' including no row, is treated as trial.
            If Lisensi.Status <> "ACTIVE" Then
                Lisensi.Status = "TRIAL"
            Else
                Lisensi.Status = "AKTIF"

            End If

            ' Any saved business profile means the app has been set up before.
            If .GetDatatable("select count(*) from tbprofil")(0)(0) > 0 Then
                FirstUse = False
            End If

            Lisensi.Run()
        End With

    End Sub
    Public Function SubmitAktifasi(ByVal x1 As String, ByVal x2 As String, ByVal x3 As String, ByVal xkode As String) As Boolean
        ' The typed parts are joined with dashes and compared exactly, so case and digits must
        ' match.
        If (x1 & "-" & x2 & "-" & x3) = GetAktifasi(StrSplit(GetRegistrasi(xkode)), xkode) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Repeats a three-step pattern: append ASCII codes or digits, divide by 4, drop the decimal
    ''' comma and keep 12 characters. StrToNumber("AB") is "6566". Because of On Error Resume Next,
    ''' a failing step leaves the string as the previous step left it.
    ''' </summary>
    Public Function GetRegistrasi(ByVal KodeProduk As String) As String
        Dim str As String = ""
        Dim dec As Decimal = 0.0
        On Error Resume Next
        'HURUF
        str = StrToNumber(GetHuruf(KodeProduk))
        'angka
        str = str & GetAngka(KodeProduk)
        'HURUF
        str = str & StrToNumber(GetHuruf(GetDriveSerialNumber()))
        'angka
        str = str & GetAngka(GetDriveSerialNumber())
        dec = str / 4
        str = Replace(dec, ",", "").Substring(0, 12)
        'serial
        str = str & StrToNumber(GetDriveSerialNumber())
        dec = str / 4
        str = Replace(dec, ",", "").Substring(0, 12)
        'kode produk
        str = str & StrToNumber(KodeProduk)
        dec = str / 4

        str = Replace(dec, ",", "").Substring(0, 12)
        Return str
    End Function

    Public Function GetHuruf(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "\d", "")
    End Function
    Public Function GetAngka(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "\D", "")
    End Function
    ''' <summary>
    ''' Concatenates each character's code with no separator, so lengths vary.
    ''' </summary>
    Public Function StrToNumber(ByVal str As String) As String
        Dim strdata As String = ""
        For Each c As Char In str
            strdata = strdata & Asc(c)
        Next
        Return strdata
    End Function
    ''' <summary>
    ''' Expects at least three dash-separated numeric groups a, b, c. The parts are built from
    ''' a-c-b, the last four digits of a+b*c, and a+b+c.
    ''' </summary>
    Public Function GetAktifasi(ByVal strReg As String, ByVal strKode As String) As String
        Dim strArr() As String = strReg.Split("-")
        Dim strdata1, strdata2, strdata3 As String
        strdata1 = StrAktif(CStr(CDbl(strArr(0)) - CDbl(strArr(2)) - CDbl(strArr(1))), strKode, True)
        strdata2 = Microsoft.VisualBasic.Right(CStr(CDbl(strArr(0)) + CDbl(strArr(1)) * CDbl(strArr(2))), 4)
        strdata3 = StrAktif(CStr(CDbl(strArr(1)) + CDbl(strArr(0)) + CDbl(strArr(2))), strKode, False)
        Return strdata1 & "-" & strdata2 & "-" & strdata3
    End Function
    Public Function GetDriveSerialNumber() As String
        Dim strResult As Integer

        Dim objFso As Object
        Dim objDrive As Object

        objFso = CreateObject("Scripting.FileSystemObject")

        ' Reads the volume serial of the drive holding the Windows system directory.
        objDrive = objFso.GetDrive(objFso.GetDriveName(System.Environment.SystemDirectory))
        If objDrive.IsReady Then
            strResult = CInt(objDrive.SerialNumber)
        Else
            strResult = -1
        End If

        ' Formatted as hex with at least four digits; a drive that is not ready yields -1, shown
        ' as "FFFFFFFF".
        Return strResult.ToString("X4")

    End Function
    ''' <summary>
    ''' Data is passed ByRef and consumed character by character, so the caller's string ends empty.
    ''' Each code is written in unpadded hex, e.g. "AB" gives "4142".
    ''' </summary>
    Public Function StrToHex(ByRef Data As String) As String
        StrToHex = ""
        While (Data.Length > 0)
            Dim tmp As String = Hex$(Asc(Data.Substring(0, 1).ToString))
            Data = Data.Substring(1, Data.Length - 1)
            StrToHex = StrToHex & tmp
        End While
    End Function

    Public Function StrAktif(ByVal str As String, ByVal strkode As String, ByVal awal As Boolean) As String
        Dim strint As String = System.Text.RegularExpressions.Regex.Replace(strkode, "\D", "")
        ' Digit part of the code modulo 4, giving 0 to 3.
        strint = CInt(strint) Mod 4

        strkode = System.Text.RegularExpressions.Regex.Replace(strkode, "\d", "")
        Dim strres As String = ""
        For Each c As Char In strkode
            If strres = "" Then
                strres = c
            Else
                strres = strres & "-" & c
            End If
        Next
        Dim ArrStr() As String = strres.Split("-")
        Dim ch As String
        ' The first part uses the code's second letter and shifts the position down (0 or 1 wraps
        ' to 3); the last part uses the final letter and shifts up. Digits "7" give 3, so the
        ' first part replaces character 2 and the last replaces character 4.
        If awal Then
            ch = ArrStr(1)
            If CDbl(strint) <= 1 Then
                strint = 3
            Else
                strint = CDbl(strint) - 1
            End If
        Else
            ch = ArrStr(ArrStr.Count - 1)
            If CDbl(strint) >= 4 Then
                strint = 1
            Else
                strint = CDbl(strint) + 1
            End If
        End If


        ch = ArrHrf2(Array.IndexOf(ArrHrf1, ch))

        str = Microsoft.VisualBasic.Right(str, 4)
        ' Overwrites one character of the last four digits with the mapped letter at the 1-based
        ' position.
        str = str.Remove(CDbl(strint) - 1, 1).Insert(CDbl(strint) - 1, ch)
        Return str
    End Function
    ''' <summary>
    ''' Inserts a dash before every fourth character after the start, e.g. "123456789012" becomes
    ''' "1234-5678-9012".
    ''' </summary>
    Public Function StrSplit(ByVal str As String) As String
        Dim strres As String = ""
        Dim Cnt As Integer = 0
        For Each c As Char In str
            If Cnt = 4 Then
                Cnt = 0
                strres = strres & "-" & c
            Else
                strres = strres & c
            End If
            Cnt = Cnt + 1
        Next

        Return strres
    End Function
End Module
