' Stands in for the Windows Script Host COM object "WScript.Shell" when the program runs under
' Mono, where there is no COM: CreateObject("WScript.Shell") makes this class through its ProgId.
' Only the members mdlMain.Start and GetDir use.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell
    ''' <summary>
    ''' Replaces each %NAME% by the environment variable NAME, found whatever its case; names
    ''' that are not set stay as they are, e.g. "%homedrive%" gives the HOMEDRIVE value.
    ''' </summary>
    Public Function ExpandEnvironmentStrings(ByVal src As String) As String
        Dim vars As IDictionary = Environment.GetEnvironmentVariables()
        Return Text.RegularExpressions.Regex.Replace(src, "%([^%]+)%",
            Function(m)
                For Each k As String In vars.Keys
                    If String.Equals(k, m.Groups(1).Value, StringComparison.OrdinalIgnoreCase) Then Return CStr(vars(k))
                Next
                Return m.Value
            End Function)
    End Function

    ''' <summary>
    ''' Runs the command line through cmd.exe (the stand-in on PATH), or /bin/sh where there is
    ''' none. With wait True it returns the command's exit code, otherwise 0 at once.
    ''' </summary>
    Public Function Run(ByVal command As String, Optional ByVal windowStyle As Integer = 1, Optional ByVal waitOnReturn As Boolean = False) As Integer
        Dim p As Process
        Try
            p = Process.Start(New ProcessStartInfo("cmd.exe") With {.UseShellExecute = False, .RedirectStandardInput = True, .CreateNoWindow = windowStyle = 0})
        Catch ex As ComponentModel.Win32Exception
            p = Process.Start(New ProcessStartInfo("/bin/sh") With {.UseShellExecute = False, .RedirectStandardInput = True})
        End Try
        p.StandardInput.WriteLine(command)
        p.StandardInput.Close()
        If Not waitOnReturn Then Return 0
        p.WaitForExit()
        Return p.ExitCode
    End Function

    ''' <summary>
    ''' The folder a special-folder name stands for ("desktop", "MyDocuments", "Startup"...),
    ''' made if missing; "" for a name it does not know.
    ''' </summary>
    Public Function SpecialFolders(ByVal name As String) As String
        Dim folder As Environment.SpecialFolder
        If Not [Enum].TryParse(name, True, folder) Then Return ""
        Dim path As String = Environment.GetFolderPath(folder)
        If path <> "" Then IO.Directory.CreateDirectory(path)
        Return path
    End Function
End Class
