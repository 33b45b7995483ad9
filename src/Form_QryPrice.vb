''' <summary>
''' A price lookup window that previews every keystroke at form level. Enter sends the input box
''' text to SchGoods and shows the returned name and price, or "--" in both labels if reading them
''' throws. Escape clears the box. When the box lacks focus, the form's key handler appends keys to
''' it by hand, accepting letters, digits, one dot, a leading minus and backspace. Button1 closes
''' the form.
''' </summary>
Public Class Form_QryPrice
    ''' <summary>
    ''' Set to TextBox_inp in Load; KeyPress reaches the input box only through this, so Load must
    ''' run before any key arrives.
    ''' </summary>
    Public MainInputVar

    Private Sub Form_QryPrice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBox_inp.Focus()
    End Sub

    Private Sub Form_QryPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form on Form_pos's size, e.g. width 800 and form width 300 gives X = 250.
        Me.Location = New System.Drawing.Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        Me.Tag = 0
        ' Lets the form's KeyPress see keys before the focused control does.
        Me.KeyPreview = True

        MainInputVar = TextBox_inp
        Me.Text = _LANGDATA("CHECK_PRICE") & _LANGDATA("WINDOWS")
        Label_inp.Text = _LANGDATA("INPUT")
        Label2.Text = _LANGDATA("NAME1")
        Label1.Text = _LANGDATA("PRICE")
        Button1.Text = _LANGDATA("CLOSE")
    End Sub

    Private Sub Form_QryPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim IsAlpha As Boolean
        Dim inkey, KeyHandled, DotPos, StrLength

        inkey = Asc(e.KeyChar)
        KeyHandled = False
        With MainInputVar
            ' Length of the trimmed text, so "12 " gives 2.
            StrLength = Len(Trim(.Text))
        End With


        PlayKeySound()

        Select Case inkey
            Case 13
                If MainInputVar.Text <> "" Then
                    Dim myPrice = SchGoods(MainInputVar.Text, "")
                    Try
                        Label_name.Text = myPrice("gs_name")
                        Label_price.Text = myPrice("gs_price0")
                    Catch e1 As Exception
                        Label_price.Text = "--"
                        Label_name.Text = "--"
                    End Try
                    MainInputVar.Text = ""
                End If
                KeyHandled = True
            Case 27
                MainInputVar.Text = ""
                KeyHandled = True
            ' Apostrophe and backslash are always swallowed.
            Case 39
                KeyHandled = True
            Case 92
                KeyHandled = True
            Case Else
                ' With the box focused, the key passes through unhandled so the box types it
                ' itself.
                If MainInputVar.Focused = False Then
                    IsAlpha = (((inkey >= 65) And (inkey <= 90)) Or ((inkey >= 97) And (inkey <= 122)))


                    ' 46 is '.', 8 is backspace and 45 is '-'; any other key that is not a letter
                    ' or digit is swallowed.
                    If (((IsAlpha = False) And (IsNumeric(e.KeyChar) = False) And (Not (inkey = 46)) And (Not (inkey = 8)) And (Not (inkey = 45)))) Then
                        KeyHandled = True
                    ElseIf (inkey = 46) Then
                        DotPos = InStr(MainInputVar.Text, ".")
                        ' A dot is refused on empty input or when one is already present.
                        If (StrLength = 0) Then
                            KeyHandled = True
                        ElseIf (DotPos = 0) Then
                            MainInputVar.Text = MainInputVar.Text & e.KeyChar
                            KeyHandled = False
                        Else
                            KeyHandled = True
                        End If
                    ElseIf (inkey = 45) Then
                        ' A minus is accepted only as the first character.
                        If (StrLength = 0) Then
                            MainInputVar.Text = MainInputVar.Text & e.KeyChar
                            KeyHandled = False
                        Else
                            KeyHandled = True
                        End If
                    ElseIf (inkey = 8) Then
                        If (StrLength > 0) Then
                            ' Cuts to the trimmed length minus one, so "12 " becomes "1".
                            MainInputVar.Text = Mid(MainInputVar.Text, 1, StrLength - 1)
                        End If
                        KeyHandled = True
                    Else
                        MainInputVar.Text = MainInputVar.Text & e.KeyChar
                        KeyHandled = False
                    End If


                Else
                    KeyHandled = False
                End If
        End Select

        e.Handled = KeyHandled '輸入時不處理
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
