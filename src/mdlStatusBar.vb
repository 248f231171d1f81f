Imports System.Windows.Forms.Application

''' <summary>
''' Builds the main window's server label and bottom status strip, then refreshes them every second.
''' Creating Log grabs frmMain and hooks its Load event. On load, LoadForm adds the server label, a
''' strip holding a profile label, a hidden activation button, a clock label and a network icon, and
''' starts the timer. Each tick rewrites the clock, the operator and licence text, and the server
''' label. It also locks or unlocks the side menu through RefreshAkses, so licence changes take
''' effect within a second. The module's MainForm and StatusBar fields are shared by the single
''' clsLogin instance.
''' </summary>
Module mdlStatusBar
    Dim MainForm As Form

    Dim StatusBar As New StatusStrip
    Public myNetwork As ToolStripStatusLabel
    Public Log As New clsLogin

    ''' <summary>
    ''' The timer reads Username, Level and LogTime on every tick, so changes to them appear within
    ''' a second.
    ''' </summary>
    Class clsLogin
        Public Username, Password, Level, LogTime As String
        WithEvents myTimer As New Timer
        Private myLblTime As ToolStripStatusLabel
        Private myLblProfil As ToolStripStatusLabel
        WithEvents myLblServer As Label = New Label
        WithEvents myBtnAktifasi As ToolStripStatusLabel

        Sub LoadForm()
            With MainForm
                With .Controls
                    'LABEL SERVER
                    .Add(myLblServer)
                    With myLblServer
                        .Top = 5
                        .AutoSize = False
                        .Height = 15
                        .BackColor = Color.FromArgb(46, 46, 46)

                        .Font = New Font("tahoma", 8)
                        .ForeColor = Color.White
                        ' Placed 300 px from the form's right edge and 270 px wide. The right
                        ' anchor keeps that distance as the form resizes.
                        .Left = MainForm.Width - 300
                        .Width = 270
                        .TextAlign = ContentAlignment.MiddleRight
                        .Anchor = AnchorStyles.Top Or AnchorStyles.Right

                        .BringToFront()
                    End With


                    'STATUS BAR
                    .Add(StatusBar)
                    With StatusBar
                        .Dock = DockStyle.Bottom
                        .AutoSize = False
                        .Height = 35
                        ' Sending the strip to the back makes it dock first, so it spans the whole
                        ' bottom edge.
                        .SendToBack()
                        'Set properties of the StatusStrip. 

                        ' BARIS PERTAMA
                        Dim f As New Font(.Font.FontFamily, 10)
                        Dim lblSubLeft As ToolStripStatusLabel

                        ' For text, StatusStrip creates a ToolStripStatusLabel, which lets the
                        ' returned item be stored as one.
                        lblSubLeft = .Items.Add("")
                        With lblSubLeft
                            .ForeColor = Color.White
                            .Font = f
                        End With
                        myLblProfil = lblSubLeft

                        ' MASA AKTIF
                        myBtnAktifasi = .Items.Add("")
                        With myBtnAktifasi
                            ' Stays hidden until a tick finds the licence status is not "AKTIF".
                            .Visible = False
                            .Text = "Aktifasi"
                            .BorderSides = ToolStripStatusLabelBorderSides.All
                            .BorderStyle = Border3DStyle.Raised
                            .BackColor = Color.Yellow
                            .ForeColor = Color.Red
                            .Font = New Font("tahoma", 12)
                        End With

                        lblSubLeft = .Items.Add("")
                        .BackColor = Color.FromArgb(43, 87, 154)
                        With lblSubLeft
                            ' Spring makes this label fill the spare width, pushing the network
                            ' icon to the right end. The date text shown here is replaced with
                            ' time and date on the first tick.
                            .Spring = True
                            .TextAlign = ContentAlignment.MiddleRight
                            .Text = Format(Today, "dddd, dd MMMM yyyy")
                            .ForeColor = Color.White
                            .Font = f
                        End With
                        myLblTime = lblSubLeft

                        With myTimer
                            .Interval = 1000
                            .Enabled = True
                            .Start()
                        End With

                        'NETWORK
                        myNetwork = .Items.Add("")
                        ' The icon reflects network availability at load time; SetConnectionStatus
                        ' is public so it can be updated afterwards.
                        SetConnectionStatus(My.Computer.Network.IsAvailable)

                    End With

                End With
            End With
        End Sub
        ''' <summary>
        ''' True disables the whole side menu. False re-enables it and sets each menu's visibility
        ''' from Leveling. Because every tick calls this, level rights are re-applied each second.
        ''' </summary>
        Private Sub RefreshAkses(ByVal aktif As Boolean)
            With frmMain
                If aktif Then
                    .menuside.Enabled = False
                Else
                    .menuside.Enabled = True
                    .mnMaster.Visible = Leveling.Status("menu_master")
                    .mnTransaksi.Visible = Leveling.Status("menu_transaksi")
                    .mnLaporan.Visible = Leveling.Status("menu_laporan")
                    .mnAlat.Visible = Leveling.Status("menu_alat")
                    .mnPengaturan.Visible = Leveling.Status("menu_pengaturan")
                End If
            End With
        End Sub
        ''' <summary>
        ''' Trial rules: if SisaTrial is 0 or less, the app locks. If MasaAktif is 30 and SisaTrial
        ''' is 35, then 30 - 35 = -5, so it reports a 5-day rollback and locks. If SisaTrial is 12,
        ''' it shows 12 days left and stays unlocked.
        ''' </summary>
        Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
            myLblTime.Text = Format(Now, "HH:mm:ss | dddd, dd MMMM yyyy |")

            Dim statusAktifasi As String

            With Lisensi
                myBtnAktifasi.Visible = .Status <> "AKTIF"

                If .Status <> "AKTIF" Then
                    If .SisaTrial <= 0 Then
                        statusAktifasi = "Versi Trial - Masa Aktif Habis. Aplikasi Dikunci!"
                        RefreshAkses(True)
                    Else
                        If (.MasaAktif - .SisaTrial) < 0 Then
                            statusAktifasi = "Versi Trial - Tanggal Telah Dimundurkan " & (.SisaTrial - .MasaAktif) & " Hari. Aplikasi Dikunci!"
                            RefreshAkses(True)
                        Else
                            statusAktifasi = "Versi Trial - Masa Aktif Sisa " & .SisaTrial & " Hari."
                            RefreshAkses(False)
                        End If
                    End If
                Else
                    statusAktifasi = "Lisenced to " & .NamaUsaha
                    RefreshAkses(False)
                End If

                ' The profile label joins four parts with "  |  ".
                myLblProfil.Text = Join({"Operator : " & Username,
                                            "Level : " & Level,
                                            "Waktu Login : " & LogTime,
                                            statusAktifasi}, "  |  ")
            End With

            ' Setting must be assigned before the first tick; otherwise this line throws.
            myLblServer.Text = "Server : " & Setting.Database.CurrentServer & " | Database : " & GetDbName(Setting.Database.CurrentDatabase)
        End Sub
        Sub SetConnectionStatus(ByVal connected As Boolean)
            With myNetwork
                If Not connected Then
                    .Image = My.Resources.disconnected.ToBitmap
                Else
                    .Image = My.Resources.connected.ToBitmap
                End If
            End With
        End Sub
        Private Sub myBtnAktifasi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles myBtnAktifasi.Click
            ' Clicking opens the activation form through ShowForm.
            ShowForm(frmAktivasi, MainForm, True)
        End Sub
        Private Sub myBtnAktifasi_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles myBtnAktifasi.MouseDown
            ' Pressing and releasing swap the border between sunken and raised, giving a button
            ' feel.
            myBtnAktifasi.BorderStyle = Border3DStyle.Sunken
        End Sub
        Private Sub myBtnAktifasi_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles myBtnAktifasi.MouseMove, myBtnAktifasi.MouseHover
            frmMain.Cursor = Cursors.Hand
            ' Hover shows a hand cursor and inverted colours; MouseLeave restores both.
            myBtnAktifasi.BackColor = Color.DarkBlue
            myBtnAktifasi.ForeColor = Color.Yellow
        End Sub
        Private Sub myBtnAktifasi_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles myBtnAktifasi.MouseLeave
            frmMain.Cursor = Cursors.Default
            myBtnAktifasi.BackColor = Color.Yellow
            myBtnAktifasi.ForeColor = Color.Red
        End Sub
        Private Sub myBtnAktifasi_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles myBtnAktifasi.MouseUp
            myBtnAktifasi.BorderStyle = Border3DStyle.Raised
        End Sub
        Private Sub myLblServer_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myLblServer.LocationChanged
            ' Left tracks Width - 300, so the label hides when the form is 600 px wide or less.
            ' For example, a width of 580 gives Left 280, and the label is hidden.
            myLblServer.Visible = myLblServer.Left > 300
        End Sub
        ''' <summary>
        ''' Runs when Log is initialised. LoadForm has no parameters but can still handle Load
        ''' through VB's relaxed delegate conversion.
        ''' </summary>
        Sub New()
            MainForm = frmMain
            AddHandler MainForm.Load, AddressOf LoadForm
        End Sub
    End Class
End Module
