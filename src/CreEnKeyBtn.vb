''' <summary>
''' Builds a 10 by 4 letter and digit keyboard on the given panel: 0-9, A-Z, then BACKSPACE, CLEAN,
''' ENTER and CLOSE. Keys type into the form's MainInputVar; ENTER hands the text back in the
''' form's Tag and closes it, CLOSE closes it with an empty Tag.
''' </summary>
Public Class CreEnKeyBtn
    ''' <summary>
    ''' This is the top-left corner of the first key. After each row of ten, X returns to start_x
    ''' and Y moves down one key height plus the gap.
    ''' </summary>
    Dim start_x As Integer = 2
    Dim start_y As Integer = 0
    ''' <summary>
    ''' These fields are late-bound. The form must expose MainInputVar, Tag and Close, and the panel
    ''' must expose Width, Height and Controls.
    ''' </summary>
    Dim TarPanel
    Dim TarForm
    ''' <summary>
    ''' These 36 characters fill cells 0 to 35 of the 40 cells. Cells 36 to 39 take the four
    ''' FuncKeys in order.
    ''' </summary>
    Dim KeyStr As String = "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Dim FuncKeys() As String = {"BACKSPACE", "CLEAN", "ENTER", "CLOSE"}

    ''' <summary>
    ''' The keys are built at once from the panel's current size, so the panel must already have its
    ''' final size.
    ''' </summary>
    Sub New(ByVal Form_Obj, ByVal Panel_obj, ByVal mode)
        TarPanel = Panel_obj
        TarForm = Form_Obj
        init()
    End Sub

    Private Function init()
        Dim BtnClass As Button
        Dim xColumns = 10
        Dim yRows = 4
        Dim x_offset = 2
        Dim Tar_X = start_x
        Dim Tar_y = start_y
        Dim knum = 0
        ' Int floors the width. For example, a 520-wide panel gives (520 - 2×10)/10 = 50 per key.
        Dim btnWidth = Int((TarPanel.Width - x_offset * xColumns) / xColumns)
        Dim btnHeight = Int((TarPanel.Height - x_offset * yRows) / yRows)
        Dim Font1 = New Font("Arial Black", 18)
        Dim Font2 = New Font("", 12, FontStyle.Bold)

        For dr1 = 1 To yRows
            For dr2 = 1 To xColumns
                BtnClass = New Button
                BtnClass.Name = "KeyBtn" & (knum + 1)
                BtnClass.Location = New Point(Tar_X, Tar_y)
                BtnClass.Width = btnWidth
                BtnClass.Height = btnHeight
                ' Letter and digit keys get an empty Tag. Function keys keep their action name in
                ' Tag and show the translated text.
                If knum < KeyStr.Length Then
                    BtnClass.Font = Font1
                    BtnClass.Text = KeyStr(knum)
                    BtnClass.Tag = ""
                Else
                    BtnClass.Font = Font2
                    BtnClass.Tag = FuncKeys(knum - KeyStr.Length)
                    BtnClass.Text = _LANGDATA(BtnClass.Tag)
                End If
                AddHandler BtnClass.Click, AddressOf MyKbFunc
                TarPanel.Controls.Add(BtnClass)
                knum += 1
                Tar_X += btnWidth + x_offset
            Next dr2
            Tar_X = start_x
            Tar_y += btnHeight + x_offset
        Next dr1
        Return ""
    End Function

    ''' <summary>
    ''' The sender's Tag picks the action. An empty Tag falls through to Case Else and appends the
    ''' key's text.
    ''' </summary>
    Sub MyKbFunc(sender As Object, e As EventArgs)
        Dim InputVar = TarForm.MainInputVar
        Dim InputText = InputVar.Text

        PlayKeySound()
        Select Case sender.Tag
            Case "BACKSPACE"
                ' Mid drops the last character, so "AB1" becomes "AB". Empty input is left
                ' unchanged.
                If Len(InputText) > 0 Then InputVar.Text = Mid(InputText, 1, Len(InputText) - 1)
            Case "CLEAN"
                InputVar.Text = ""
            Case "ENTER"
                ' The text is stored in Tag before the box is cleared, so the caller reads the
                ' entry from Tag after the form closes.
                TarForm.Tag = InputText
                InputVar.Text = ""
                TarForm.Close()
            Case "CLOSE"
                TarForm.Tag = ""
                InputVar.Text = ""
                TarForm.Close()
            Case Else
                InputVar.Text = InputText & sender.Text
        End Select
        InputVar.Focus()
    End Sub

End Class
