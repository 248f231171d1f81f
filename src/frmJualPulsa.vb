Public Class frmJualPulsa
    ''' <summary>
    ''' dt holds every provider-denomination pair with its price, minimum cost and balance, and dt2
    ''' holds the provider rows. Tampil loads both once, and the grid swaps between them without
    ''' querying again.
    ''' </summary>
    Dim dt, dt2 As New DataTable
    ''' <summary>
    ''' True while the grid shows providers (dt2) and False while it shows denominations (dt). Pilih
    ''' and tBeli_TextChanged both branch on it.
    ''' </summary>
    Dim cari As Boolean = True
    Private Sub frmJualPulsa_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' KeyPreview is on, so this sees keys before the focused control and the arrows move the grid
    ''' even while the price box has focus. Any exception, such as having no current row, is
    ''' swallowed.
    ''' </summary>
    Private Sub frmJualPulsa_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Enabled Then
            Try
                Select Case e.KeyCode
                    Case Keys.Enter
                        Pilih(dgv.CurrentRow)
                        e.Handled = True
                    Case Keys.Down
                        With dgv
                            .Focus()
                            .setBaris(.CurrentRow.Index + 1)
                            e.Handled = True
                        End With
                    Case Keys.Up
                        With dgv
                            .Focus()
                            .setBaris(.CurrentRow.Index - 1)
                            e.Handled = True
                        End With
                End Select
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' In provider mode the row opens the top-up form. In denomination mode the row fills the sale
    ''' form, and this form's own Tag is passed on as the number.
    ''' </summary>
    Sub Pilih(ByVal dr As DataGridViewRow)
        If cari Then
            With frmTopUp
                .tNama.Text = dr.Cells("nama_pulsa").Value
                .tNama.Tag = dr.Cells("id_pulsa").Value
                .tSaldo.Text = dr.Cells("saldo").Value

            End With
            ShowForm(frmTopUp, Me, True)
        Else
            With frmKetPulsa
                .tNama.Text = dr.Cells("nama_pulsa").Value & " " & dr.Cells("jenis").Value
                .tNama.Tag = dr.Cells("jenis").Value
                .Tag = dr.Cells("id_pulsa").Value
                .tSaldo.Text = dr.Cells("saldo").Value
                .tNominal.Text = dr.Cells("nominal").Value
                .tJual.Text = dr.Cells("harga").Value
                ' The typed buy price travels to the sale form in tJual.Tag.
                .tJual.Tag = tBeli.Value
                .tTotal.Text = .tJual.Value
                .tNomer.Text = Tag
            End With
            ShowForm(frmKetPulsa, Me, True)
        End If
    End Sub
    ''' <summary>
    ''' Only digits and backspace get past the first check. When focus is elsewhere, the key is
    ''' written into tBeli by hand, so typing anywhere edits the price.
    ''' </summary>
    Private Sub frmJualPulsa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If Enabled Then
                If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 8 Then
                    e.Handled = True
                    Exit Sub
                End If
                If Not tBeli.Focused Then
                    If Asc(e.KeyChar) = Keys.Escape Then Exit Sub
                    If e.KeyChar = ChrW(Keys.Back) Then
                        ' Drops the last character, acting like backspace in the price box.
                        tBeli.Text = Microsoft.VisualBasic.Left(tBeli.Text, Len(tBeli.Text) - 1)
                    ElseIf e.KeyChar <> ChrW(Keys.Enter) And e.KeyChar <> ChrW(Keys.Tab) Then
                        If tBeli.SelectionLength = 0 Then
                            tBeli.AppendText(e.KeyChar)
                        Else
                            tBeli.SelectedText = e.KeyChar
                        End If
                    End If
                End If
            End If
            If Asc(e.KeyChar) = 1 Then
                If Not tBeli.Focused Then
                    tBeli.Focus()
                    tBeli.Text = Microsoft.VisualBasic.Left(tBeli.Text, Len(tBeli.Text) - 1)
                    tBeli.SelectAll()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmJualPulsa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tampil()
        dgv.setBaris(0)
        ' Setting KeyPreview lets the form-level KeyDown and KeyPress handlers receive keystrokes
        ' meant for child controls.
        KeyPreview = True
    End Sub
    Sub Tampil()
        With dgv
            dt = db.GetDatatable("SELECT tbpulsa.id_pulsa,nominal,harga,jenis,nama_pulsa,modal_min,saldo FROM tbpulsa,tbnominal WHERE tbpulsa.id_pulsa=tbnominal.id_pulsa")
            dt2 = db.GetDatatable("SELECT * FROM tbpulsa")
            .DataSource = dt2
            .Columns("id_pulsa").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' A price above zero switches the grid to denominations, and zero switches it back to
    ''' providers. The cari flag makes each switch happen once rather than on every keystroke.
    ''' </summary>
    Private Sub tBeli_TextChanged(sender As Object, e As EventArgs) Handles tBeli.TextChanged
        Try
            If tBeli.Text > 0 Then
                If cari Then
                    cari = False
                    dgv.DataSource = dt
                    dgv.Columns("id_pulsa").Visible = False
                    dgv.Columns("modal_min").Visible = False
                    dgv.Columns("saldo").Visible = False
                End If
            Else
                If Not cari Then
                    cari = True
                    dgv.DataSource = dt2
                    dgv.Columns("saldo").Visible = True
                    dgv.Columns("id_pulsa").Visible = False
                End If

            End If
            ' Keeps rows whose minimum cost is at most the price and whose sell price is at least
            ' the price. With 10000 typed, a row with modal_min 9500 and harga 11000 stays, and a
            ' row with harga 9000 goes.
            dgv.Filter("modal_min<=" & tBeli.Value & " and harga>=" & tBeli.Value)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as pressing Enter.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        Try
            Pilih(dgv.CurrentRow)
        Catch ex As Exception

        End Try
    End Sub
End Class
