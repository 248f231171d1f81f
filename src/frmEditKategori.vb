Imports MySql.Data.MySqlClient

Public Class frmEditKategori
    Private Sub BBatal_Click(sender As Object, e As EventArgs) Handles bBatal.Click
        Me.Close()
    End Sub
  
    ''' <summary>
    ''' Fills the dialog from a grid row. The original category name is kept in tKategori.Tag, which
    ''' later serves as the update key and as the fallback text.
    ''' </summary>
    Sub edit(ByVal dr As DataGridViewRow)
        With dr
            tKategori.Tag = .Cells("kategori").Value
            tKategori.Text = .Cells("kategori").Value
            tKet.Text = .Cells("keterangan").Value
            tKategori.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Both text boxes send their key presses through the same KeyDownMove call.
    ''' </summary>
    Private Sub TKet_KeyDown(sender As Object, e As KeyEventArgs) Handles tKet.KeyDown, tKategori.KeyDown
        KeyDownMove(sender, e, False)
    End Sub
   
    Private Sub frmTambahKategori_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmTambahKategori_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' If the name box is left empty, it reverts to the original name stored in Tag.
    ''' </summary>
    Private Sub tKategori_Leave(sender As Object, e As EventArgs) Handles tKategori.Leave
        If tKategori.Text = "" Then
            tKategori.Text = tKategori.Tag
        End If
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string before MySqlHelper escapes quotes for
    ''' the literal SQL below.
    ''' </summary>
    Private Function EscapeSql(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    Private Sub BSimpan_Click(sender As Object, e As EventArgs) Handles bSimpan.Click
        Dim sKategori As String
        If tKategori.Text = "" Then MsgBox("Harap isi Kategori") : tKategori.Focus() : Exit Sub
        sKategori = tKategori.Text

        With db
            ' When CheckID returns True, the save stops before anything is written.
            If .CheckID("tbKategori", "kategori", tKategori.Text, "kategori", tKategori.Tag, "") = True Then
                Exit Sub
            End If

            ' The row is matched by the old name in Tag, so renaming still finds it.
            .Edit("kategori='" & EscapeSql(tKategori.Tag) & "'")
            .Items("kategori", sKategori, False)
            .Items("keterangan", tKet.Text, False)
            .Execute(.Update("tbKategori"), True, True, True)
            ' Products are only renamed after the category row is updated. They are matched by the
            ' old name, for example 'HP' becoming 'Ponsel'.
            If MsgBox("Ganti kategori menjadi '" & tKategori.Text & "' dari setiap produk dengan kategori '" & tKategori.Tag & "' ?", vbYesNo + vbQuestion, "Edit Kategori") = vbYes Then
                .Execute("update tbproduk set kategori='" & EscapeSql(tKategori.Text) & "' where kategori='" & EscapeSql(tKategori.Tag) & "'", True, True, True)
            End If
            With frmKategori.dgv
                ' Reload the list first, then select the edited row by its new name.
                frmKategori.Tampil()
                .SetBarisX(sKategori)
            End With
            ' Closes the dialog through Batal's handler.
            Me.bBatal.PerformClick()
        End With

    End Sub

    Private Sub bSimpan_Click_1(sender As Object, e As EventArgs) Handles bSimpan.Click

    End Sub

    Private Sub tKategori_TextChanged(sender As Object, e As EventArgs) Handles tKategori.TextChanged

    End Sub
End Class
