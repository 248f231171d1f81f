''' <summary>
''' Public module-level fields shared across the program, holding the application name, vendor
''' contact details and two integer settings that any code can read or change.
''' </summary>
Module mdlInfo
    Public NamaAplikasi As String = "Aplikasi Kasir Grosir Konter HP"
    Public Perusahaan As String = "Contoh Software"
    Public Website As String = "www.contohsoftware.example"
    Public NamaCS As String = "Budi Santoso"
    Public TelpCS As String = "080000000000"
    Public URLCS As String = "/support/1"
    Public MasaAktif As Integer = 10
    Public Port As Integer = 4321
End Module
