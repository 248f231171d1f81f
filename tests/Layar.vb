Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient

''' <summary>
''' Runs the program's forms on one UI thread, as the program does, and answers what they ask:
''' each message box is recorded in Pesan and answered from Jawaban (else its first button), each
''' file dialog gets the next name of NamaFile (a print dialog: the printer's name).
''' </summary>
Friend Module Layar
    Private ReadOnly Antrian As New BlockingCollection(Of Action)
    Private Utas As Thread
    Public ReadOnly Pesan As New List(Of String)
    Public ReadOnly Jawaban As New Queue(Of DialogResult)
    Public ReadOnly NamaFile As New Queue(Of String)

    ''' <summary>
    ''' The program's default form instances; My.Forms keeps them per thread, so read this on the
    ''' UI thread (inside Jalan).
    ''' </summary>
    ReadOnly Property Forms As Global.Aplikasi_Kasir_Grosir_Konter_HP.My.MyProject.MyForms
        Get
            Return Global.Aplikasi_Kasir_Grosir_Konter_HP.My.MyProject.Forms
        End Get
    End Property

    Sub Jalan(ByVal kerja As Action)
        SyncLock Antrian
            If Utas Is Nothing Then
                Utas = New Thread(AddressOf Putar) With {.IsBackground = True}
                Utas.SetApartmentState(ApartmentState.STA)
                Utas.Start()
                ' At the end the UI thread leaves its loop, before the runtime would abort it.
                AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Berhenti
                AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf Berhenti
            End If
        End SyncLock
        Dim selesai As New ManualResetEventSlim
        Dim galat As Exception = Nothing
        Antrian.Add(Sub()
                        Try
                            kerja()
                        Catch ex As Exception
                            galat = ex
                        End Try
                        selesai.Set()
                    End Sub)
        If Not selesai.Wait(300000) Then Throw New TimeoutException("UI thread did not finish")
        If galat IsNot Nothing Then Throw New Exception(galat.Message, galat)
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds (or 20 s pass).
    ''' </summary>
    Function Tunggu(ByVal kondisi As Func(Of Boolean)) As Boolean
        Dim batas = Now.AddSeconds(20)
        While Not kondisi() And Now < batas
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return kondisi()
    End Function

    Private Sub Putar()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Dim jam As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler jam.Tick, AddressOf Jawab
        jam.Start()
        Do
            Dim kerja As Action = Nothing
            If Antrian.TryTake(kerja, 10) Then kerja() Else Application.DoEvents()
        Loop Until Antrian.IsAddingCompleted
    End Sub

    Private Sub Berhenti(ByVal sender As Object, ByVal e As EventArgs)
        Antrian.CompleteAdding()
        Utas.Join(10000)
    End Sub

    Private ReadOnly Dilihat As New Dictionary(Of Form, Date)

    Private Sub Jawab(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            Select Case f.GetType.Name
                Case "MessageBoxForm"
                    Pesan.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                    Dim tombol = CType(f.GetType.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button()).Where(Function(b) b IsNot Nothing)
                    ' Mono's buttons carry no DialogResult (Yes is None, No is Cancel): found by text.
                    Dim pilih = If(Jawaban.Count > 0, Jawaban.Dequeue.ToString, tombol.First.Text.Replace("&", ""))
                    tombol.First(Function(b) b.Text.Replace("&", "") = pilih).PerformClick()
                Case "DialogForm"
                    If NamaFile.Count = 0 Then Continue For
                    ' Open/Save waits for the thumbnails the dialog draws of pictures in its folder
                    ' (clicked while it draws them, Mono's dialog hangs).
                    If Not Dilihat.ContainsKey(f) Then Dilihat(f) = Now
                    If Now < Dilihat(f).AddSeconds(2) Then Continue For
                    ' A file dialog's name box is the editable one; a print dialog has only its printer list.
                    Dim isian = Cari(Of ComboBox)(f).OrderBy(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDown).First
                    isian.Text = NamaFile.Dequeue
                    Cari(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = "Open" Or b.Text.Replace("&", "") = "Save" Or b.Text = "OK").PerformClick()
            End Select
        Next
    End Sub

    Function Cari(Of T As Control)(ByVal induk As Control) As List(Of T)
        Dim hasil As New List(Of T)
        For Each c As Control In induk.Controls
            If TypeOf c Is T Then hasil.Add(c)
            hasil.AddRange(Cari(Of T)(c))
        Next
        Return hasil
    End Function

    ''' <summary>
    ''' A query on the program's server, outside the program.
    ''' </summary>
    Function Baca(ByVal query As String) As DataTable
        Using c As New MySqlConnection("server=127.0.0.1;port=" & mdlInfo.Port & ";user id=root;database=" & IdAplikasi & "_dbutama")
            Dim dt As New DataTable
            c.Open()
            dt.Load(New MySqlCommand(query, c).ExecuteReader)
            Return dt
        End Using
    End Function
End Module
