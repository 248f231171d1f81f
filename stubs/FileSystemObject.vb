' Stands in for the Windows Script Runtime COM object "Scripting.FileSystemObject" when the
' program runs under Mono, where there is no COM: CreateObject("Scripting.FileSystemObject") makes
' this class through its ProgId. Only what mdlLisensi.GetDriveSerialNumber uses.
<Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    ''' <summary>
    ''' "C:" for "C:\x"; for a Unix path, the mount point of the volume that holds it. An empty
    ''' path (Mono's Environment.SystemDirectory) means the root volume.
    ''' </summary>
    Public Function GetDriveName(ByVal path As String) As String
        If path Like "[A-Za-z]:*" Then Return path.Substring(0, 2)
        Return Mount(If(path = "", "/", path))(0)
    End Function

    Public Function GetDrive(ByVal name As String) As Drive
        Return New Drive(name)
    End Function

    ''' <summary>
    ''' {mount point, file system type, source} of the mount in /proc/self/mountinfo that holds
    ''' path: the one with the longest mount point that path lies under.
    ''' </summary>
    Private Shared Function Mount(ByVal path As String) As String()
        Dim full As String = IO.Path.GetFullPath(path)
        Dim best As String() = {"/", "", ""}
        For Each line As String In IO.File.ReadAllLines("/proc/self/mountinfo")
            Dim f As String() = line.Split(" "c)
            Dim tail As String() = line.Substring(line.IndexOf(" - ") + 3).Split(" "c)
            Dim mp As String = Text.RegularExpressions.Regex.Replace(f(4), "\\([0-7]{3})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 8)))
            If (full = mp OrElse full.StartsWith(mp.TrimEnd("/"c) & "/")) AndAlso mp.Length >= best(0).Length Then best = {mp, tail(0), tail(1)}
        Next
        Return best
    End Function

    Public Class Drive
        Public ReadOnly Path As String

        ''' <summary>A drive letter stands for the HOMEDRIVE folder, as in the cmd.exe stand-in.</summary>
        Sub New(ByVal name As String)
            Dim home As String = Environment.GetEnvironmentVariable("HOMEDRIVE")
            If name Like "[A-Za-z]:" Then name = If(home IsNot Nothing AndAlso home.StartsWith("/"), home, "/")
            Path = name
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return IO.Directory.Exists(Path)
            End Get
        End Property

        ''' <summary>
        ''' A 32-bit number fixed for this volume on this machine: the FNV-1a hash of the machine id
        ''' (/etc/machine-id) with the volume's mount point, file system type and source.
        ''' </summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim id As String = Environment.MachineName
                For Each f As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                    If IO.File.Exists(f) Then id = IO.File.ReadAllText(f).Trim() : Exit For
                Next
                Dim h As ULong = 2166136261UL
                For Each b As Byte In Text.Encoding.UTF8.GetBytes(id & "|" & String.Join("|", Mount(Path)))
                    h = ((h Xor b) * 16777619UL) And &HFFFFFFFFUL
                Next
                Return BitConverter.ToInt32(BitConverter.GetBytes(CUInt(h)), 0)
            End Get
        End Property
    End Class
End Class
