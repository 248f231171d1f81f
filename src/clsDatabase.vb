' Wraps one MySQL connection for a Windows Forms app. The public Server, UserID, Password and Port
' fields build the connection string, and the connection is reopened on demand before commands
' run. Most commands are prefixed with "use <Database>;" so they run against the currently
' selected schema. Inserts and updates are staged in order: Add or Edit, then Items once per
' column, then Update, which returns SQL text without running it. CSV import and export go through
' LOAD DATA INFILE and SELECT ... INTO OUTFILE, while dumps and restores run mysqldump and mysql
' through cmd.exe from the executable's folder. Failures are mostly shown in a message box and
' turned into False, Nothing or an empty table rather than thrown.
Imports System.Globalization
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Text
Public Class clsDatabase
    ''' <summary>
    ''' Connect reads Server, UserID, Password and Port. Database is not part of the connection
    ''' string; it is sent as a "use" statement ahead of commands, and the dump and restore command
    ''' lines also use it.
    ''' </summary>
    Public Server, Database, Port, Password, UserID As String
    Public Connection As New MySqlConnection
    Dim DataAdapter As New MySqlDataAdapter
    Dim ConnectionString As String
    ''' <summary>
    ''' ItemColumns and ItemValues are parallel 1-based Collections filled by Items, so position C
    ''' in one belongs with position C in the other when Update joins them.
    ''' </summary>
    Dim ItemColumns As New Collection
    Dim ItemValues As New Collection
    ''' <summary>
    ''' AddNew makes Update produce an INSERT (True) or an UPDATE (False). EditQuery holds the "
    ''' WHERE ..." suffix set by Edit.
    ''' </summary>
    Dim AddNew As Boolean = True
    Dim EditQuery As String
    Dim NotisTable As Boolean = False
    Public ActiveTable As DataTable
    ''' <summary>
    ''' Holds the last reader opened by CheckDatabase, ExecuteReader or ExecuteReaderWithValues. A
    ''' connection allows only one open reader, so Connect closes this one before anything else
    ''' runs.
    ''' </summary>
    Public Reader As MySqlDataReader
    Public Queries As String

    ''' <summary>
    ''' The dump and restore command lines cd into this folder before calling mysqldump or mysql.
    ''' PathDrive turns a root such as "C:\" into "C:", which cmd treats as a drive switch.
    ''' </summary>
    Dim PathDump As String = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
    Dim PathDrive As String = Replace(Path.GetPathRoot(System.Windows.Forms.Application.ExecutablePath), "\", "")

    ''' <summary>
    ''' Compares the newly built string with the one saved after the last successful open. If it
    ''' matches and the connection is open, it returns True at once. If it matches but the
    ''' connection is closed, the same object is reopened. If it differs, the old connection is
    ''' closed and replaced.
    ''' </summary>
    Function Connect() As Boolean
        If Reader IsNot Nothing AndAlso Not Reader.IsClosed Then Reader.Close()
        Dim str As String = "SERVER=" & Server & ";USER ID=" & UserID & ";PASSWORD=" & Password & ";PORT=" & Port & ";Allow User Variables=True"
        If ConnectionString = str Then
            If Connection.State = ConnectionState.Closed Then

            Else
                Return True
            End If
        Else
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
            Connection = New MySqlConnection(str)
        End If
        Try
            Connection.Open()
        Catch ex As Exception
            ' Callers usually check Connection.State afterwards instead of this return value.
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
            Return False
        End Try
        ConnectionString = Connection.ConnectionString
        ' The state enum converts to Boolean: Open (1) gives True.
        Return Connection.State
    End Function

    Function GetDatabases() As DataTable
        Return GetDatatable("SHOW DATABASES;")
    End Function

    ''' <summary>
    ''' With Adv False, the name is escaped and quoted. With Adv True, the caller passes a ready SQL
    ''' expression. LIKE makes % and _ act as wildcards either way.
    ''' </summary>
    Function CheckDatabase(ByVal dbName As String, Optional ByVal Adv As Boolean = False) As Boolean
        Connect()
        If Connection.State = ConnectionState.Closed Then Return False
        If Adv = False Then
            dbName = "'" & CheckString(dbName) & "'"
        End If
        Dim objCmd As MySqlCommand = New MySqlCommand("select schema_name from information_schema.schemata where schema_name like " & dbName & ";", Connection)
        Try
            Reader = objCmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
            Return False
        End Try
        ' The reader stays open in the shared Reader field; the next Connect closes it.
        Return Reader.HasRows
    End Function

    Function GetTables(ByVal db As String) As Collection
        Connect()
        ' Side effect: the chosen schema becomes the default for every later command that prepends
        ' "use".
        Database = db
        ' On error the message is shown and the Collection comes back empty or partly filled.
        Dim objCmd As MySqlCommand = New MySqlCommand("use " & db & ";SHOW TABLES;", Connection)
        Dim res As New Collection
        Try
            Dim dr As MySqlDataReader
            dr = objCmd.ExecuteReader()
            While dr.Read()
                res.Add(dr(0).ToString)
            End While
            dr.Close()
            dr.Dispose()
            objCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
        End Try
        Return res
    End Function

    Function GetDatatable(ByVal Query As String) As DataTable
        Connect()

        ' The "use" statement returns no result set, so the first table the adapter fills comes
        ' from Query itself.
        DataAdapter = New MySqlDataAdapter("use " & Database & ";" & Query & ";", Connection)
        Dim DataSet As New DataSet
        Try
            DataAdapter.Fill(DataSet)
            ActiveTable = DataSet.Tables(0)
            Return ActiveTable
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
        End Try
        ' On failure an empty DataTable is returned and ActiveTable keeps its previous value.
        Return New DataTable
    End Function

    Sub Add()
        AddNew = True
        ItemColumns.Clear()
        ItemValues.Clear()
    End Sub

    ''' <summary>
    ''' Edit("id=5") stores " WHERE id=5". An empty condition stores nothing, so the UPDATE that
    ''' follows has no WHERE clause.
    ''' </summary>
    Sub Edit(Optional ByVal Query As String = "")
        AddNew = False
        If Query <> "" Then
            Query = " WHERE " & Query
        End If
        EditQuery = Query
        ItemColumns.Clear()
        ItemValues.Clear()
    End Sub

    ''' <summary>
    ''' Advanced True inserts Value as raw SQL (for example an expression or a column name) without
    ''' quoting or escaping.
    ''' </summary>
    Sub Items(ByVal ColumnName As String, ByVal Value As String, Optional ByVal Advanced As Boolean = False)
        ItemColumns.Add("`" & ColumnName & "`")
        If Advanced = False Then
            Value = "'" & CheckString(Value) & "'"
        End If
        ItemValues.Add(Value)
    End Sub

    ''' <summary>
    ''' Doubles each single quote and backslash, so O'Brien becomes O''Brien and C:\x becomes C:\\x.
    ''' Neither replacement adds the other character, so the order of the two passes has no effect.
    ''' </summary>
    Function CheckString(ByVal Value As String) As String
        Dim sc As String() = {"'", "\"}
        For Each chrs As String In sc
            Value = Replace(Value, chrs, chrs & chrs, , , CompareMethod.Text)
        Next
        Return Value
    End Function

    ''' <summary>
    ''' Builds SQL from the staged items but does not run it; the caller passes the text on, for
    ''' example to Execute. It returns Nothing when the connection cannot be opened. For example,
    ''' Add, Items("nama","A"), Items("qty","5",True) and Update("t") give INSERT INTO `t`
    ''' (`nama`,`qty`) VALUES ('A',5);
    ''' </summary>
    Function Update(ByVal TableName As String) As String
        Dim Col As String = ""
        Dim Vals As String = ""
        Connect()
        If Connection.State = ConnectionState.Closed Then
            Return Nothing
        Else
            For C = 1 To ItemColumns.Count
                If AddNew = True Then
                    If Col = "" Then
                        Col = ItemColumns(C)
                        Vals = ItemValues(C)
                    Else
                        Col = Col & "," & ItemColumns(C)
                        Vals = Vals & "," & ItemValues(C)
                    End If
                Else
                    If Vals = "" Then
                        Vals = ItemColumns(C) & "=" & ItemValues(C)
                    Else
                        Vals = Vals & "," & ItemColumns(C) & "=" & ItemValues(C)
                    End If
                End If
            Next
            If AddNew = True Then
                Return "INSERT INTO `" & TableName & "` (" & Col & ") VALUES (" & Vals & ");"
            Else
                ' In edit mode the same items give UPDATE `t` SET `nama`='A',`qty`=5 followed by
                ' EditQuery.
                Return "UPDATE `" & TableName & "` SET " & Vals & " " & EditQuery & " ;"
            End If
        End If
    End Function

    ''' <summary>
    ''' The table name is not wrapped in backticks here. With no condition, every row in the table
    ''' is deleted.
    ''' </summary>
    Sub Delete(ByVal TableName As String, Optional ByVal Query As String = "")
        If Query <> "" Then
            Query = "where " & Query
        End If
        Execute("use " & Database & ";" & "DELETE FROM " & TableName & " " & Query & " ;")
    End Sub

    ''' <summary>
    ''' CheckStr doubles every backslash in the whole text, so callers whose text already holds
    ''' escapes (file paths passed through CheckString, '\r\n' terminators) pass False. setDB
    ''' prepends "use Database;". Prompt False hides the error message boxes. When the connection
    ''' cannot be opened, nothing runs and nothing is reported.
    ''' </summary>
    Sub Execute(ByVal CommandText As String, Optional ByVal CheckStr As Boolean = True, Optional setDB As Boolean = True, Optional Prompt As Boolean = True)
        Connect()
        If CheckStr Then
            CommandText = Replace(CommandText, "\", "\\", , , CompareMethod.Text)
        End If
        If Connection.State = ConnectionState.Closed Then

        Else
            If setDB Then
                CommandText = "use " & Database & ";" & CommandText
            End If
            Dim Command As New MySqlCommand(CommandText & ";", Connection)
            Dim Transaction As MySqlTransaction = Nothing

            If Connection.State = ConnectionState.Open Then
                If Connection.State = ConnectionState.Open Then
                    Transaction = Connection.BeginTransaction
                End If
            End If

            ' The command runs in a transaction: it is committed on success and rolled back on any
            ' exception.
            Try
                Command.ExecuteNonQuery()
                Transaction.Commit()
            Catch ex As Exception
                Try
                    Transaction.Rollback()
                    If Prompt Then
                        MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
                    End If
                Catch exc As MySqlException
                    ' A rollback error is only reported while the transaction still has a
                    ' connection.
                    If Transaction.Connection IsNot Nothing Then
                        If Prompt Then
                            MsgBox(exc.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Kesalahan")
                        End If
                    End If
                End Try
            End Try
            Transaction.Dispose()
            Command.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns an open reader that is also kept in Reader. The caller reads it before the next
    ''' command, because the next Connect closes it.
    ''' </summary>
    Function ExecuteReader(ByVal CommandText As String, Optional ByVal CheckStr As Boolean = True) As MySqlDataReader
        Connect()
        If CheckStr Then
            CommandText = Replace(CommandText, "\", "\\", , , CompareMethod.Text)
        End If
        If Connection.State = ConnectionState.Closed Then
            Return Nothing
        Else
            Dim Command As New MySqlCommand("use " & Database & ";" & CommandText & ";", Connection)
            Try
                Reader = Command.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
                Return Nothing
            End Try
            Return Reader
        End If
    End Function

    Public Function ExecuteReaderWithValues(ByVal CommandText As String, ByVal ParamArray Values() As String) As MySqlDataReader
        Connect()
        If Connection.State = ConnectionState.Closed Then Return Nothing
        Dim Command As New MySqlCommand("use " & Database & ";" & CommandText & ";", Connection)
        For i As Integer = 0 To Values.Length - 1
            Command.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Try
            Reader = Command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Kesalahan")
            Return Nothing
        End Try
        Return Reader
    End Function

    Sub ExecuteQueries()
        Execute(Queries)
    End Sub

    ''' <summary>
    ''' Answering Yes empties the table first. Rows are then loaded as semicolon-separated,
    ''' double-quote-enclosed, CRLF-terminated lines. Without LOCAL, LOAD DATA INFILE reads the path
    ''' on the MySQL server's host.
    ''' </summary>
    Sub ImportCSV(ByVal TableName As String)
        Dim ofd As New OpenFileDialog
        ofd.FileName = ""
        ofd.Filter = "CSV File(*.csv)|*.csv|All files (*.*)|*.*"
        Dim hasil = ofd.ShowDialog
        If hasil = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        If MsgBox("Ganti Data ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Impor Data") = MsgBoxResult.Yes Then
            Delete(TableName)
        End If
        Execute("LOAD DATA INFILE '" & CheckString(ofd.FileName) & "' REPLACE INTO TABLE `" & TableName & "` FIELDS TERMINATED BY ';' ENCLOSED BY '""' ESCAPED BY '\\' LINES TERMINATED BY '\r\n'", False)
    End Sub

    ''' <summary>
    ''' Always empties the table before loading. AkhirBaris is inserted into the SQL as a MySQL
    ''' string literal, so its default "\r\n" is read by the server as CR LF.
    ''' </summary>
    Sub ImporCSVSilent(ByVal TableName As String, filename As String, Optional ByVal AkhirBaris As String = "\r\n")
        Delete(TableName)
        Execute("LOAD DATA INFILE '" & CheckString(filename) & "' REPLACE INTO TABLE `" & TableName & "` FIELDS TERMINATED BY ';' ENCLOSED BY '""' ESCAPED BY '\\' LINES TERMINATED BY '" & AkhirBaris & "'", False)
    End Sub

    ''' <summary>
    ''' Query should be a SELECT without a trailing semicolon, because the INTO OUTFILE clause is
    ''' appended to it. The server writes the file and refuses when it already exists.
    ''' </summary>
    Sub ExportCSV(ByVal Query As String)
        Dim SFD As New SaveFileDialog
        SFD.FileName = "MyTable.csv"
        SFD.Filter = "CSV File(*.csv)|*.csv|All files (*.*)|*.*"
        Dim rLt As DialogResult = SFD.ShowDialog
        If rLt = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Query = Query & " INTO OUTFILE '" & CheckString(SFD.FileName) & "' FIELDS ENCLOSED BY '""' TERMINATED BY ';' ESCAPED BY '\\' LINES TERMINATED BY '\r\n';"
        Execute(Query, False)
    End Sub

    Sub ExportDatabase()
        Dim SFD As New SaveFileDialog
        SFD.FileName = "MyDatabase.sql"
        SFD.Filter = "SQL File(*.sql)|*.sql|All files (*.*)|*.*"
        Dim rLt As DialogResult = SFD.ShowDialog
        If rLt = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The command line switches drive, enters the executable's folder, and dumps to the chosen
        ' file. It then echoes "--end--", which Async_Data_Received watches for, and opens the
        ' target folder. It runs asynchronously, so this Sub returns before the dump finishes.
        SendCommand(PathDrive & "  cd " & PathDump & "\" & " && mysqldump -h" & Server & " -P" & Port & " -u" & UserID & " -p" & Password & " " & Database & " -r """ & SFD.FileName & """ && echo --end-- && start """" """ & Path.GetDirectoryName(SFD.FileName))

    End Sub

    Sub BackUp(Optional parram As String = "App")
        Dim Path As String
        Try
            ' The format puts backups in year, month-name and day_weekday folders, with a
            ' timestamped file name. Slashes are then turned into backslashes so each part becomes
            ' a folder.
            Path = "c:\BACKUP DATA\" & parram & "\" & Format(Now(), "yyyy/MMMM/dd_dddd/yyyy_MM_dd_HH_mm_ss") & ".sql"
            Path = Replace(Path, "/", "\")
            My.Computer.FileSystem.CreateDirectory(System.IO.Path.GetDirectoryName(Path))

            ' Runs asynchronously like ExportDatabase. Any exception, including a folder-creation
            ' failure, is ignored.
            SendCommand(PathDrive & "  cd " & PathDump & " && mysqldump -h " & Server & " -P " & Port & " -u " & UserID & " -p" & Password & " " & Database & " -r """ & Path & """")
        Catch ex As Exception

        End Try
    End Sub

    Sub Restore(Optional param As String = "")
        Try
            Dim ofd As New OpenFileDialog
            ofd.Filter = "SQL File(*.sql)|*.sql|All files (*.*)|*.*"
            Dim hasil = ofd.ShowDialog
            If hasil = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim debugstr As String = My.Computer.FileSystem.ReadAllText(ofd.FileName)
            ' When param is given, the file must contain it (case-insensitively). Its absence is
            ' detected because removing every occurrence leaves the length unchanged.
            If param <> "" AndAlso debugstr.Length = Replace(debugstr, param, "", , , CompareMethod.Text).Length Then
                MsgBox("File salah! Pastikan file diimpor dari hasil ekspor aplikasi yang sama", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Impor Database")
                Exit Sub
            End If
            ' Unlike the dumps, this waits for mysql to finish and judges success only by exit
            ' code 0.
            If RunCommand(PathDrive & "  cd " & PathDump & "\" & " &&  mysql -h " & Server & " -P " & Port & " -u " & UserID & " -p" & Password & " " & Database & " < """ & ofd.FileName & """") Then
                MsgBox("Database berhasil diimpor", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Impor Database")
            Else
                MsgBox("Database gagal diimpor", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Impor Database")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Impor Database")
        End Try
    End Sub

    Sub ImportDatabase()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "SQL File(*.sql)|*.sql|All files (*.*)|*.*"
        Dim hasil = ofd.ShowDialog
        If hasil = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Dim sqlstr As String = My.Computer.FileSystem.ReadAllText(ofd.FileName)
        ' CheckStr is False so the file's own backslash escapes reach the server unchanged.
        Execute(KonSQL(sqlstr), False)
    End Sub

    Function KonSQL(ByVal str As String) As String
        Dim lines() As String = str.Split(";"c)
        str = ""
        For i = 0 To lines.Length - 1
            If Mid$(lines(i), 2, 2) = "/*" Or Mid$(lines(i), 3, 2) = "--" Or Mid$(lines(i), 2, 6) = "UNLOCK" Or Right$(lines(i), 2) = "*/" Then
            Else
                str = str & lines(i) & ";"
            End If
        Next
        Return "create or replace database " & Database & ";use " & Database & ";" & str
    End Function

    ''' <summary>
    ''' Starts cmd.exe with redirected streams and writes the command as one input line. Output and
    ''' error lines are decoded with the OEM code page and passed to Async_Data_Received. It does
    ''' not wait for the command to finish.
    ''' </summary>
    Private Sub SendCommand(ByVal command As String)
        Dim info As New System.Diagnostics.ProcessStartInfo("cmd.exe")
        Dim OEMencoder As System.Text.Encoding = System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.CurrentUICulture.TextInfo.OEMCodePage)
        With info
            .UseShellExecute = False
            .RedirectStandardError = True
            .RedirectStandardOutput = True
            .RedirectStandardInput = True
            .CreateNoWindow = True
            .StandardOutputEncoding = OEMencoder
            .StandardErrorEncoding = OEMencoder
        End With

        Dim pr As New Process
        With pr
            .StartInfo = info
            .EnableRaisingEvents = True
        End With

        With pr
            AddHandler .ErrorDataReceived, AddressOf Async_Data_Received
            AddHandler .OutputDataReceived, AddressOf Async_Data_Received

            .Start()
            .BeginOutputReadLine()
            .BeginErrorReadLine()

            .StandardInput.WriteLine(command)
            .Dispose()
        End With
        info = Nothing
    End Sub

    Private Function RunCommand(ByVal command As String) As Boolean
        ' /c makes cmd exit after the command, so ExitCode reflects the last command in the chain.
        Dim info As New System.Diagnostics.ProcessStartInfo("cmd.exe", "/c " & command)
        info.UseShellExecute = False
        info.CreateNoWindow = True
        Using pr As Process = Process.Start(info)
            pr.WaitForExit()
            Return pr.ExitCode = 0
        End Using
    End Function

    ''' <summary>
    ''' Set to True when the "--end--" echo from ExportDatabase is seen.
    ''' </summary>
    Public Proses As Boolean = True

    Private Sub Async_Data_Received(sender As Object, e As System.Diagnostics.DataReceivedEventArgs)
        If e.Data = "--end--" Then
            Proses = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps a counter column named TableName &amp; ColumnName in tbdatakode, adding it as an int
    ''' defaulting to 0 if it is missing, and increments it. The code is Prefix plus the counter
    ''' left-padded with zeros to digit characters: "INV", counter 7 and digit 4 give "INV0007".
    ''' LPAD also cuts longer values down to digit characters.
    ''' </summary>
    Function Notis(ByVal TableName As String, ByVal ColumnName As String, ByVal Prefix As String, Optional ByVal digit As Integer = 4) As String
Notisan:
        If ExecuteReader(String.Format("SELECT null FROM INFORMATION_SCHEMA.COLUMNS  WHERE table_name = 'tbdatakode' AND table_schema ='{0}' AND column_name = '{1}'", Database, TableName & ColumnName), True).HasRows = False Then
            Reader = ExecuteReader("ALTER TABLE tbdatakode add column " & TableName & ColumnName & " int(5) not null default 0;" _
                                   & "UPDATE tbdatakode set " & TableName & ColumnName & "=" & TableName & ColumnName & "+1;" _
                                   & "SELECT  concat('" & Prefix & "',lpad(" & TableName & ColumnName & "," & digit & ",0)) as kode from tbdatakode;", True)
        Else
            Reader = ExecuteReader("UPDATE tbdatakode set " & TableName & ColumnName & "=" & TableName & ColumnName & "+1;" _
                                   & "SELECT  concat('" & Prefix & "',lpad(" & TableName & ColumnName & "," & digit & ",0)) as kode from tbdatakode;", True)
        End If
        ' Reads the padded code again; this Connect closes the reader left by the increment batch.
        Reader = ExecuteReader("SELECT  concat('" & Prefix & "',lpad(" & TableName & ColumnName & "," & digit & ",0)) as kode from tbdatakode;", True)
        Dim nota As String = ""
        If Reader.HasRows Then
            Reader.Read()
            nota = Reader("KODE")
        End If
        Reader.Dispose()
        ' If the target table already holds this code, jump back and increment again until an
        ' unused code comes up.
        Reader = ExecuteReaderWithValues("select " & ColumnName & " from " & TableName & " where " & ColumnName & "=@p0", nota)
        If Reader.HasRows Then
            GoTo Notisan
        End If
        Reader.Dispose()
        Return nota
    End Function

    ''' <summary>
    ''' Returns True, and shows which ResponseColumn value already holds ID, when some row has
    ''' ColumnName = ID and ColumnParam different from ResponseValue. ColumnParam defaults to
    ''' ColumnName, so when ID equals ResponseValue no duplicate can be found. This lets a record
    ''' keep its own value while being edited.
    ''' </summary>
    Function CheckID(ByVal TableName As String, ByVal ColumnName As String, ByVal ID As String, _
                     ByVal ResponseColumn As String, ByVal ResponseValue As String, Optional ByVal ColumnParam As String = "") As Boolean
        Dim reponseValu As String = ""
        If ColumnParam = "" Then ColumnParam = ColumnName
        Dim command As String = "select " & ResponseColumn & " from " & TableName & " where " & ColumnName & "=@p0 and " & ColumnParam & "<>@p1"
        Reader = ExecuteReaderWithValues(command, ID, ResponseValue)
        If Reader.HasRows Then
            Reader.Read()
            MsgBox(ID & " telah dipakai " & Reader(0), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Duplikat " & Replace(ColumnName, "_", " "))
            Reader.Close()
            Return True
        End If
        Reader.Close()
        Return False
    End Function

    ''' <summary>
    ''' True when another row already has newValue. If newValue equals oldValue, the two conditions
    ''' contradict each other and the result is always False.
    ''' </summary>
    Function CheckDuplicateUpdate(ByVal newValue As String, ByVal oldValue As String, ByVal colName As String, ByVal oTable As String) As Boolean
        Dim strSQL As String = String.Format("select {0} from {1} where {0}=@p0 and {0}<>@p1", colName, oTable)
        Reader = ExecuteReaderWithValues(strSQL, newValue, oldValue)
        CheckDuplicateUpdate = Reader.HasRows
        Reader.Close()
    End Function

    ''' <summary>
    ''' True when any row already has newValue in colName.
    ''' </summary>
    Function CheckDuplicateInsert(ByVal newValue As String, ByVal colName As String, ByVal oTable As String) As Boolean
        Dim strSQL As String = String.Format("select {0} from {1} where {0}=@p0", colName, oTable)
        Reader = ExecuteReaderWithValues(strSQL, newValue)
        CheckDuplicateInsert = Reader.HasRows
        Reader.Close()
    End Function

End Class
