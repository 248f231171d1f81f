''' <summary>
''' Adds one category to tbKategori. After each save the form is emptied for the next entry, the
''' category list is reloaded and the owner (an open product form) reloads its category combo.
''' </summary>
Public Class frmTambahKategori
    Private Sub BBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub

    Sub Kosongkan()
        tKategori.Clear()
        tKet.Clear()
        tKategori.Focus()
    End Sub

    ''' <summary>
    ''' Both text boxes send their key presses through the same KeyDownMove call.
    ''' </summary>
    Private Sub TKet_KeyDown(sender As Object, e As KeyEventArgs) Handles tKet.KeyDown, tKategori.KeyDown
        KeyDownMove(sender, e, False)
    End Sub

    Private Sub frmTambahKategori_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Kosongkan()
    End Sub

    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        If tKategori.Text = "" Then MsgBox("Harap isi Kategori") : tKategori.Focus() : Exit Sub
        Dim sKategori As String = tKategori.Text

        With db
            ' When CheckID returns True, the category already exists and nothing is written.
            If .CheckID("tbKategori", "kategori", sKategori, "kategori", "", "") = True Then
                Exit Sub
            End If
            .ExecuteReaderWithValues("insert into tbkategori (kategori,keterangan) values (@p0,@p1)", sKategori, tKet.Text)
        End With

        ' The list is reloaded before the new row is selected by its name.
        frmKategori.Tampil()
        If frmKategori.Visible Then
            frmKategori.dgv.SetBarisX(sKategori)
        End If
        Try
            ' Opened from a product form, the owner reloads its category combo; any other owner
            ' has no such method and the error is ignored.
            Call CallByName(Me.Owner, "refreshkategori", CallType.Method)
        Catch ex As Exception

        End Try
        Kosongkan()
    End Sub

    Private Sub BBaru_Click(sender As Object, e As EventArgs) Handles bBaru.Click
        Kosongkan()
    End Sub
End Class
