Imports System.IO

''' <summary>
''' Helpers shared by every screen: the loading bar, database creation and choice, the child pages
''' of frmMain, dialogs, the main window's keys, and the value, date and input helpers.
''' </summary>
Module mdlTools
    ''' <summary>
    ''' Currency symbol of the culture in effect at launch; set by mdlMain.SetRegion.
    ''' </summary>
    Public SimbolKurs As String = "Rp"
    ''' <summary>
    ''' True once frmPassword2 closed after the right password was typed.
    ''' </summary>
    Public PasswordBenar As Boolean
    Private PasswordTampil As Boolean

#Region "Zona Database"
    Sub LoadingIn(ByVal text As String)
        frmProcess.lJudul.Text = text
        frmProcess.Show()
        Application.DoEvents()
    End Sub

    Sub LoadingOut()
        frmProcess.Hide()
    End Sub

    ''' <summary>
    ''' Creates the main database and its tables from the dbutama script and the table scripts of
    ''' mdlMain.arrDB, like clsSetting.CreateSetting does for the settings database.
    ''' </summary>
    Sub CreateDatabase(ByVal dbName As String, Optional ByVal Prompt As Boolean = True)
        LoadingIn("Membuat Database")
        With db
            .Execute("CREATE DATABASE IF NOT EXISTS `" & dbName & "`", True, False, Prompt)
            .Database = dbName
            .Execute(My.Resources.dbutama, True, True, Prompt)
            For Each script As String In arrDB
                .Execute(script, True, True, Prompt)
            Next
        End With
        LoadingOut()
        If Prompt Then MsgBox("Database berhasil dibuat", MsgBoxStyle.Information, "Buat Database")
    End Sub

    ''' <summary>
    ''' Opens the existing database that Setting names.
    ''' </summary>
    Sub LoadDatabase()
        db.Database = Setting.Database.CurrentDatabase
    End Sub

    Sub HapusDB()
        db.Execute("DROP DATABASE IF EXISTS `" & db.Database & "`", True, False, True)
    End Sub

    ''' <summary>
    ''' The database name without the IdAplikasi prefix, e.g. "dbutama".
    ''' </summary>
    Function GetDbName(ByVal dbName As String) As String
        If LCase(Microsoft.VisualBasic.Left(dbName, Len(IdAplikasi) + 1)) = LCase(IdAplikasi & "_") Then
            Return Mid(dbName, Len(IdAplikasi) + 2)
        End If
        Return dbName
    End Function

    ''' <summary>
    ''' The name of the i-th level counted from the highest (1 is the level of index 0).
    ''' </summary>
    Function GetLevels(ByVal i As Integer) As String
        Dim dt As DataTable = db.GetDatatable("select nama_level from tblevel order by level_index")
        If i >= 1 And i <= dt.Rows.Count Then Return dt.Rows(i - 1)("nama_level")
        Return ""
    End Function

    ''' <summary>
    ''' A table tbsementara of n text columns k1..kn, made anew for an import.
    ''' </summary>
    Sub BuatTabelSementara(ByVal n As Integer)
        Dim cols As New List(Of String)
        For i = 1 To n
            cols.Add("k" & i & " text")
        Next
        db.Execute("drop table if exists tbsementara;create table tbsementara (" & Join(cols.ToArray, ",") & ")", True, True, True)
    End Sub
#End Region

#Region "Zona Form"
    ''' <summary>
    ''' Embeds one of frmMain's pages in its display panel; the clicked menu button's text becomes
    ''' the title that the page's own menu extends.
    ''' </summary>
    Sub OpenChild(ByVal frm As Form, ByVal sender As Object)
        With frmMain
            CloseChild()
            .judul.Tag = sender.Text
            .judul.Text = sender.Text
            .menulain = frm.Controls("menulain")
            frm.TopLevel = False
            frm.FormBorderStyle = FormBorderStyle.None
            frm.Dock = DockStyle.Fill
            .display.Controls.Add(frm)
            frm.Show()
        End With
    End Sub

    Sub CloseChild()
        For Each c As Control In frmMain.display.Controls
            c.Hide()
        Next
    End Sub

    ''' <summary>
    ''' Marks the chosen menu button and unmarks its siblings.
    ''' </summary>
    Sub SelectMenu(ByVal b As Control)
        For Each c As Control In b.Parent.Controls
            If TypeOf c Is Button Then
                c.BackColor = IIf(c Is b, CType(c, Button).FlatAppearance.CheckedBackColor, b.Parent.BackColor)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows a dialog owned by owner and keeps owner disabled until the dialog closes; the owner's
    ''' EnabledChanged handlers reload on the way back.
    ''' </summary>
    Sub ShowForm(ByVal frm As Form, ByVal owner As Form, Optional ByVal modal As Boolean = True)
        Dim closed As FormClosedEventHandler = Nothing
        closed = Sub()
                     RemoveHandler frm.FormClosed, closed
                     owner.Enabled = True
                     owner.Activate()
                 End Sub
        AddHandler frm.FormClosed, closed
        frm.Owner = owner.FindForm.TopLevelControl
        If frm.StartPosition = FormStartPosition.WindowsDefaultLocation Then frm.StartPosition = FormStartPosition.CenterScreen
        owner.Enabled = Not modal
        frm.Show()
        frm.Activate()
    End Sub

    ''' <summary>
    ''' Like ShowForm, as a full window over the owner.
    ''' </summary>
    Sub ShowFormX(ByVal frm As Form, ByVal owner As Form)
        frm.StartPosition = FormStartPosition.Manual
        frm.Bounds = owner.Bounds
        ShowForm(frm, owner, True)
    End Sub

    ''' <summary>
    ''' The keys that the page buttons announce ("[F1] Tambah", "[DEL] Hapus"...) click the visible
    ''' button of the open page.
    ''' </summary>
    Sub MainKey(ByVal frm As Form)
        frm.KeyPreview = True
        AddHandler frm.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    Dim tombol As String = IIf(e.KeyCode = Keys.Delete, "DEL", IIf(e.KeyCode = Keys.Enter, "Enter", e.KeyCode.ToString))
                                    Dim fokus As Control = frm.ActiveControl
                                    While TypeOf fokus Is ContainerControl AndAlso CType(fokus, ContainerControl).ActiveControl IsNot Nothing
                                        fokus = CType(fokus, ContainerControl).ActiveControl
                                    End While
                                    If e.KeyCode = Keys.Delete And TypeOf fokus Is TextBoxBase Then Exit Sub
                                    Dim b As Button = CariTombol(frm, tombol)
                                    If b IsNot Nothing Then b.PerformClick() : e.Handled = True
                                End Sub
    End Sub

    ''' <summary>
    ''' The visible, enabled button whose leading "[...]" lists the key, e.g. "[ F2/Enter ] Edit".
    ''' </summary>
    Private Function CariTombol(ByVal induk As Control, ByVal tombol As String) As Button
        For Each c As Control In induk.Controls
            If c.Visible And c.Enabled Then
                If TypeOf c Is Button AndAlso c.Text.StartsWith("[") AndAlso Split(Split(Mid(c.Text, 2), "]")(0), "/").Any(Function(k) Trim(k) = tombol) Then Return c
                Dim b As Button = CariTombol(c, tombol)
                If b IsNot Nothing Then Return b
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows frmPassword2 on the first call; returns True once it has closed, and PasswordBenar
    ''' then tells whether the right password was typed.
    ''' </summary>
    Function GeneratePassword(ByVal owner As Form) As Boolean
        If Not PasswordTampil Then
            PasswordTampil = True
            ShowForm(frmPassword2, owner, True)
        End If
        If frmPassword2.Visible Then Return False
        PasswordTampil = False
        Return True
    End Function
#End Region

#Region "Zona Nilai"
    Function Nomer(ByVal x As Object) As Double
        If IsDBNull(x) OrElse IsNothing(x) OrElse Trim(x.ToString) = "" Then Return 0
        If TypeOf x Is String Then Return Val(Replace(x, ",", "."))
        Return CDbl(x)
    End Function

    Function NoTitik(ByVal x As Object) As String
        Return Nomer(x).ToString("#,##0", Globalization.CultureInfo.GetCultureInfo("id-ID"))
    End Function

    Function NoRp(ByVal x As Object) As String
        Return SimbolKurs & " " & NoTitik(x)
    End Function

    Function ToDate(ByVal d As Date) As String
        Return Format(d, "yyyy-MM-dd")
    End Function

    Function BetweenDate(ByVal d1 As Date, ByVal d2 As Date) As String
        Return "'" & ToDate(d1) & "' and '" & ToDate(d2) & "'"
    End Function

    Function OnDate(ByVal d1 As Date, ByVal d2 As Date, ByVal pemisah As String) As String
        If d1.Date = d2.Date Then Return Format(d1, "dd MMMM yyyy")
        Return Format(d1, "dd MMMM yyyy") & pemisah & Format(d2, "dd MMMM yyyy")
    End Function

    Function GetItem(ByVal c As ComboBox, ByVal kolom As String) As Object
        Return CType(c.SelectedItem, DataRowView)(kolom)
    End Function

    Function isEmpty(ByVal c As Control) As Boolean
        Return Trim(c.Text) = ""
    End Function
#End Region

#Region "Zona Input"
    ''' <summary>
    ''' Enter moves to the next input; with panah, the Up and Down keys move too.
    ''' </summary>
    Sub KeyDownMove(ByVal sender As Object, ByVal e As KeyEventArgs, Optional ByVal panah As Boolean = True)
        Dim maju As Boolean
        Select Case e.KeyCode
            Case Keys.Enter : maju = True
            Case Keys.Down : If Not panah Then Exit Sub Else maju = True
            Case Keys.Up : If Not panah Then Exit Sub Else maju = False
            Case Else : Exit Sub
        End Select
        sender.FindForm.SelectNextControl(sender, maju, True, True, True)
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' The key rules of IntTextbox for the grid's edit box: digits, backspace, one comma, and a
    ''' minus that toggles the sign.
    ''' </summary>
    Sub KeyPressNumber(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim t As TextBox = sender
        If Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Then Exit Sub
        e.Handled = True
        If e.KeyChar = "-" Then
            If t.Text.Contains("-") Then
                t.Text = Replace(t.Text, "-", "")
            Else
                t.Text = "-" & t.Text
            End If
            t.SelectionStart = Len(t.Text)
        ElseIf e.KeyChar = "," And Not t.Text.Contains(",") Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Regroups the number as IntTextbox does: empty becomes 0, a trailing comma is left for the
    ''' decimals, and the caret stays at the end.
    ''' </summary>
    Sub TextNumberChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As TextBox = sender
        Try
            If t.Text = "" Then t.Text = 0
            If Microsoft.VisualBasic.Right(t.Text, 1) <> "," Then
                Dim desimal As Integer = 0
                If t.Text.Contains(",") Then desimal = Math.Min(3, Split(t.Text, ",")(1).Length)
                t.Text = FormatNumber(Replace(t.Text, ".", ""), desimal, TriState.True, TriState.False, TriState.True)
            End If
        Catch ex As Exception
            t.Text = 0
        End Try
        t.SelectionStart = Len(t.Text)
    End Sub
#End Region

#Region "Zona File"
    ''' <summary>
    ''' Reads an image without keeping the file locked; a missing file gives Nothing.
    ''' </summary>
    Function GetImage(ByVal path As String) As Image
        If Not File.Exists(path) Then Return Nothing
        Using ms As New MemoryStream(File.ReadAllBytes(path)), img As Image = Image.FromStream(ms)
            Return New Bitmap(img)
        End Using
    End Function

    Sub WriteImage(ByVal img As Image, ByVal path As String)
        If img Is Nothing Then Exit Sub
        Using bmp As New Bitmap(img), fs As New FileStream(path, FileMode.Create)
            bmp.Save(fs, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    Function BacaFile(ByVal path As String) As String
        Return File.ReadAllText(path)
    End Function
#End Region
End Module
