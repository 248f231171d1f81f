Public Class IntTextbox
    Inherits TextBox
    ''' <summary>
    ''' Decimal places shown, taken from the digits after the comma and capped at 3. Leave also uses
    ''' it.
    ''' </summary>
    Private DecDig As Integer = 0

    Sub New()
        ' Starts at 0 so the box never opens empty.
        Text = 0
    End Sub

    ''' <summary>
    ''' Turns the display text into a dot-decimal string by dropping dot group separators and
    ''' changing the comma to a dot, e.g. "1.234,5" gives "1234.5".
    ''' </summary>
    ReadOnly Property Value() As String
        Get
            Return Replace(Replace(Text, ".", ""), ",", ".")
        End Get
    End Property

    ''' <summary>
    ''' Digits and backspace pass, and other keys are dropped except minus and comma. When the text
    ''' already holds a minus, either key strips it and is itself dropped. A second comma is
    ''' refused. A first minus moves the caret to the end before it is typed.
    ''' </summary>
    Private Sub IntTextbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Or Asc(e.KeyChar) = 44 Then 'Selain angka yang di perbolehkan . 48 - 57 "0" - "9"
                If e.KeyChar <> "-" And e.KeyChar <> "," Then
                    e.Handled = True
                Else
                    If Len(Text) <> Len(Replace(Text, "-", "")) Then
                        Text = Replace(Text, "-", "") ' hapus -
                        e.Handled = True ' Abaikan jika sudah ada - dalam Text
                    ElseIf e.KeyChar = "," Then
                        If Len(Text) <> Len(Replace(Text, ",", "")) Then 'Apabila sudah ada karakter , tidak boleh ada dua "," desimal
                            e.Handled = True
                        End If
                    Else
                        SelectionStart = Len(Text) ' tambahkan  - jika belum ada - di awal Text
                    End If
                End If
            End If
        End If

        ' Ctrl+A arrives as character 1 and selects all text.
        If Asc(e.KeyChar) = 1 Then
            sender.SelectAll()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' After every change, empty text becomes 0 and the text is regrouped, keeping the caret at the
    ''' end. A trailing comma is left alone so decimals can follow. Example: typing 5 after "1.234"
    ''' gives "1.2345", regrouped as "12.345" where dot is the group separator. Setting Text
    ''' re-enters this handler, but the second pass produces the same text.
    ''' </summary>
    Private Sub IntTextbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Try
            If Text = "" Then
                Text = 0
            End If
            DecDig = 0
            Try
                ' With no comma, Split has no second part and throws, leaving DecDig at 0.
                DecDig = Split(Replace(sender.Text, ".", ""), ",")(1).Length
                If DecDig > 3 Then
                    DecDig = 3
                End If
            Catch ex As Exception

            End Try
            If Strings.Right(Text, 1) <> "," Then
                Text = FormatNumber(Replace(Text, ".", ""), DecDig, TriState.True, TriState.[False], TriState.True)
            End If
            SelectionStart = Len(Text) ' Letakan cursor di akhir text
        Catch ex As Exception
            ' Any other failure, such as text that will not parse, resets the box to 0.
            Text = 0
        End Try
    End Sub

    Private Sub IntTextbox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Enter Then
            sender.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Same formatting as while typing, but adds a leading zero, e.g. ",5" becomes "0,5".
    ''' </summary>
    Private Sub IntTextbox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Try
            Text = FormatNumber(Replace(Text, ".", ""), DecDig, TriState.True, TriState.True, TriState.True)
        Catch ex As Exception
        End Try


    End Sub
End Class
