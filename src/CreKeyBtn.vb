' Builds a 9-by-4 on-screen POS keypad inside a panel and routes its clicks back to the owning
' form. The constructor maps each function code to its localized label and fills the MAIN, SUB1
' and SUB2 layouts from the pos_key_info table, adding fixed MAIN entries afterwards. It then
' picks the layout for the requested mode and calls init to place the buttons. Clicks reach
' MyKbFunc, which synthesizes keystrokes through MySendKey for digit and decimal keys, or calls
' setShoping or RunPosKeyFunc on the form, and then always asks the form to run "ChgFocus".
Imports System.IO.File
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class CreKeyBtn
    ''' <summary>
    ''' Top-left origin of the grid in panel coordinates; init returns X to start_x at the start of
    ''' each row.
    ''' </summary>
    Dim start_x As Integer = 2
    Dim start_y As Integer = 0
    Dim TarPanel
    Dim TarForm
    Dim CreateMode
    ''' <summary>
    ''' Maps a mode name to a dictionary with "CHK", the number of the double-width button, and
    ''' "DATA", which maps a slot key to a dictionary holding FUNC (function code) and STR (label).
    ''' </summary>
    Dim Mode_info As New Dictionary(Of String, Object)
    Dim Tar_Mode_info
    ''' <summary>
    ''' Maps function code to localized label. MyKbFunc compares button text against these labels,
    ''' so dispatch depends on the labels being distinct.
    ''' </summary>
    Dim Basic_Key_Set As New Dictionary(Of String, Object)

    Sub New(ByVal Form_Obj, ByVal Panel_obj, ByVal mode)
        Dim mainmode_local As New Dictionary(Of String, Object)
        TarPanel = Panel_obj
        TarForm = Form_Obj
        CreateMode = mode
        Basic_Key_Set("ADD_SPC_GOOD_N") = _LANGDATA("ADD_SPC_GOOD_N")
        Basic_Key_Set("ADD_SPC_GOOD_Y") = _LANGDATA("ADD_SPC_GOOD_Y")
        Basic_Key_Set("BECOME_DOCKET") = _LANGDATA("BECOME_DOCKET")
        Basic_Key_Set("CHECK_ACCOUNTS") = _LANGDATA("CHECK_ACCOUNTS")
        Basic_Key_Set("CHECK_PRICE") = _LANGDATA("CHECK_PRICE")
        Basic_Key_Set("CHG_OM_RANK") = _LANGDATA("CHG_OM_RANK")
        Basic_Key_Set("DAYCHECKOUT") = _LANGDATA("DAYCHECKOUT")
        Basic_Key_Set("DEL_DOCKET") = _LANGDATA("DEL_DOCKET")
        Basic_Key_Set("DISCOUNT_INPUT") = _LANGDATA("DISCOUNT_INPUT")
        Basic_Key_Set("OTHER") = _LANGDATA("OTHER")
        Basic_Key_Set("RETURN_GOODS") = _LANGDATA("RETURN_GOODS")
        Basic_Key_Set("SET_INVOICE") = _LANGDATA("SET_INVOICE")
        Basic_Key_Set("SET_MEMBER") = _LANGDATA("SET_MEMBER")
        Basic_Key_Set("SET_OM_NSN") = _LANGDATA("SET_OM_NSN")
        Basic_Key_Set("SHOPING_DISCOUNT") = _LANGDATA("SHOPING_DISCOUNT")
        Basic_Key_Set("ENTER") = _LANGDATA("ENTER")
        Basic_Key_Set("CLEAN") = _LANGDATA("CLEAN")
        Basic_Key_Set("BACKSPACE") = _LANGDATA("BACKSPACE")
        Basic_Key_Set("MONEYCHECKOUT") = _LANGDATA("MONEYCHECKOUT")
        Basic_Key_Set("EXITPOS") = _LANGDATA("EXITPOS")
        Basic_Key_Set("DEL") = _LANGDATA("DEL")
        ' CHK 35 makes button 35 (row 4, column 8) double width in init.
        mainmode_local.Add("CHK", 35)
        mainmode_local.Add("DATA", New Dictionary(Of String, Object))
        Mode_info.Add("MAIN", mainmode_local)
        ' SUB1 and SUB2 have their own layout: rows of each ki_class fill its own DATA, and the
        ' fixed keys set below are MAIN's.
        Mode_info.Add("SUB1", New Dictionary(Of String, Object) From {{"CHK", 35}, {"DATA", New Dictionary(Of String, Object)}})
        Mode_info.Add("SUB2", New Dictionary(Of String, Object) From {{"CHK", 35}, {"DATA", New Dictionary(Of String, Object)}})
        Dim SqlStr = "SELECT * FROM pos_key_info ORDER BY ki_class,ki_rank"
        Dim DT = objMysql.query_mysql(SqlStr, "all", MsgBoxResult.No)
        For Each dr In DT
            If dr.value("ki_str") <> "" Then
                mainmode_local = New Dictionary(Of String, Object)
                Dim KeyVal = dr.value("ki_str")
                ' A ki_str not in Basic_Key_Set, an unknown ki_class or a ki_rank already in its
                ' class's DATA throws. The row is then skipped after a message box showing the value.
                Try
                    mainmode_local.Add("FUNC", KeyVal)
                    KeyVal = Basic_Key_Set(mainmode_local("FUNC"))
                    mainmode_local.Add("STR", KeyVal)
                    ' ki_rank is the zero-based slot: init reads slot ContVal - 1, so rank 0
                    ' labels the top-left button.
                    Mode_info(dr.value("ki_class"))("DATA").Add(dr.value("ki_rank"), mainmode_local)
                Catch ex As Exception
                    ' KeyVal still holds the raw ki_str if the label lookup failed, or the label
                    ' if adding to the class's DATA failed.
                    MsgBox(KeyVal)
                End Try
            End If
        Next
        mainmode_local = New Dictionary(Of String, Object)
        ' One shared empty dictionary goes under three slots. Its STR lookup in init throws,
        ' leaving buttons 1, 11 and 28 blank with no click handler. Because these entries are set
        ' after the loop, they and slots 17 and 26 replace any database row with the same rank.
        Mode_info.Item("MAIN")("DATA")("0") = mainmode_local
        Mode_info.Item("MAIN")("DATA")("10") = mainmode_local
        Mode_info.Item("MAIN")("DATA")("27") = mainmode_local
        'Basic FUNC
        mainmode_local = New Dictionary(Of String, Object)
        mainmode_local("FUNC") = "DEL"
        mainmode_local("STR") = Basic_Key_Set(mainmode_local("FUNC"))
        ' Slot 17 feeds button 18 (row 2, last column); slot 26 feeds button 27 (row 3, last
        ' column).
        Mode_info.Item("MAIN")("DATA")("17") = mainmode_local

        mainmode_local = New Dictionary(Of String, Object)
        mainmode_local("FUNC") = "EXITPOS"
        mainmode_local("STR") = Basic_Key_Set(mainmode_local("FUNC"))
        Mode_info.Item("MAIN")("DATA")("26") = mainmode_local
        ' CreateMode must be MAIN, SUB1 or SUB2; any other value throws here before any button
        ' exists.
        Tar_Mode_info = Mode_info(CreateMode)
        init()

    End Sub
    Private Function init()
        Dim BtnClass As Button
        Dim xColumns = 9
        Dim yRows = 4
        Dim x_offset = 2
        Dim Tar_X = start_x
        Dim Tar_y = start_y
        Dim knum, ContVal
        ' Example: a panel 920 wide gives Int((920 - 18) / 9) = Int(100.2) = 100 px per button,
        ' and each column step advances 102.
        Dim btnWidth = Int((TarPanel.Width - x_offset * xColumns) / xColumns)
        Dim btnHeight = Int((TarPanel.Height - x_offset * yRows) / yRows)
        ContVal = 0
        Dim Spc_Btn_Num = Tar_Mode_info("CHK")
        knum = 1
        Dim Data_Info = Tar_Mode_info("DATA")
        Dim Conv_ContVal
        Dim Font1
        Dim Font2

        Font1 = New Font("Arial Black", 18)
        Font2 = New Font("", 12, FontStyle.Bold)

        ' ContVal numbers the buttons 1 to 36 row by row, left to right.
        For dr1 = 1 To yRows
            For dr2 = 1 To xColumns
                Conv_ContVal = (dr1 - 1) * xColumns
                ContVal = dr2 + Conv_ContVal

                BtnClass = New Button
                BtnClass.Font = Font2
                BtnClass.Name = "KeyBtn" & ContVal
                BtnClass.Location = New Point(Tar_X, Tar_y)
                BtnClass.Height = btnHeight

                ' Columns 5 to 7 of every row form the keypad and ignore DATA. knum runs 1 to 12
                ' across the four rows, giving 1-3, 4-6, 7-9, then 0, 00 and ".".
                If (ContVal >= 5 + Conv_ContVal And ContVal <= 7 + Conv_ContVal) Then
                    BtnClass.Font = Font1
                    Select Case knum
                        Case 10 : BtnClass.Text = "0"
                        Case 11 : BtnClass.Text = "00"
                        Case 12 : BtnClass.Text = "."
                        Case Else : BtnClass.Text = knum
                    End Select
                    AddHandler BtnClass.Click, AddressOf MyKbFunc
                    knum += 1
                Else
                    Try
                        ' Example: row 2, column 1 is ContVal 10 and reads slot 9. A missing slot
                        ' or an entry without STR lands in the Catch.
                        Dim CurDataTMP = Data_Info(ContVal - 1)
                        BtnClass.Text = CurDataTMP("STR")
                        BtnClass.Tag = CurDataTMP("FUNC")
                        AddHandler BtnClass.Click, AddressOf MyKbFunc
                    Catch
                        BtnClass.Text = ""
                    End Try
                End If

                ' The wide button covers two slots plus the gap between them. Incrementing dr2
                ' skips the following column, so with CHK 35 button 36 is never created.
                If (ContVal = Spc_Btn_Num) Then
                    BtnClass.Width = btnWidth * 2 + x_offset
                    dr2 += 1
                Else
                    BtnClass.Width = btnWidth
                End If

                Tar_X += btnWidth + x_offset
                TarPanel.Controls.Add(BtnClass)
            Next dr2
            Tar_X = start_x
            Tar_y += btnHeight + x_offset
        Next dr1
        Return ""
    End Function

    Sub MyKbFunc(sender As Object, e As EventArgs)
        Dim ButtonStr
        Dim FuncStr

        ' Dispatch uses the trimmed label; the Tag holds the FUNC code, which only the Case Else
        ' branch uses.
        ButtonStr = Trim(sender.text)
        FuncStr = Trim(sender.tag)
        ' "00" passes IsNumeric and is sent as two '0' keystrokes.
        If (IsNumeric(ButtonStr) Or ButtonStr = ".") Then
            MySendKey(ButtonStr)
        Else
            '此区都是参数按键
            Select Case ButtonStr
                ' Cases are tested in order against label text, so if two labels are equal the
                ' first case wins. The DEL, CLEAN and BACKSPACE keys play no sound.
                Case Basic_Key_Set("DEL_DOCKET")
                    PlayKeySound()
                    TarForm.setShoping("CLEAN", "")
                Case Basic_Key_Set("DEL")
                    TarForm.setShoping("DEL", "")
                Case Basic_Key_Set("CLEAN")
                    MySendKey("ESC")
                Case Basic_Key_Set("BACKSPACE")
                    MySendKey("BACKSPACE")
                Case Basic_Key_Set("SHOPING_DISCOUNT")
                    PlayKeySound()
                    TarForm.setShoping("SHOPING_DISCOUNT", "")
                Case Basic_Key_Set("DISCOUNT_INPUT")
                    PlayKeySound()
                    TarForm.setShoping("DISCOUNT_INPUT", "")
                Case Basic_Key_Set("MONEYCHECKOUT")
                    PlayKeySound()
                    TarForm.setShoping("MONEYCHECKOUT", "")
                Case Basic_Key_Set("RETURN_GOODS")
                    PlayKeySound()
                    TarForm.setShoping("RETURN_GOODS", "")
                Case Else
                    PlayKeySound()
                    TarForm.RunPosKeyFunc(FuncStr)
            End Select
        End If
        ' Runs after every branch, including the keystroke branches.
        TarForm.RunPosKeyFunc("ChgFocus")
    End Sub
    Function MySendKey(ByVal KeyStr)
        Dim i
        Dim KeyStrTmp
        Dim KeyStrLen
        Dim Keynum

        KeyStrTmp = Trim(KeyStr)
        KeyStrLen = Len(KeyStrTmp)
        ' Each case sends a press and then a release (flag 2) of one virtual key: 110 is the
        ' keypad decimal point, 27 is Escape and 8 is Backspace.
        Select Case KeyStrTmp
            Case "."
                Keynum = 110
                keybd_event(Keynum, 2, 0, 0)
                keybd_event(Keynum, 0, 2, 0)
            Case "ESC"
                Keynum = 27
                keybd_event(Keynum, 2, 0, 0)
                keybd_event(Keynum, 0, 2, 0)
            Case "BACKSPACE"
                Keynum = 8
                keybd_event(Keynum, 2, 0, 0)
                keybd_event(Keynum, 0, 2, 0)
            Case Else
                For i = 1 To KeyStrLen
                    ' The character code serves as the key code: '0' to '9' give 48 to 57, the
                    ' top-row digit keys. The strokes go to whichever control has input focus.
                    Keynum = Asc(Mid(KeyStrTmp, i, 1))
                    keybd_event(Keynum, 2, 0, 0)
                    keybd_event(Keynum, 0, 2, 0)
                Next
        End Select

        ' MyKbFunc ignores this return value.
        Return ""
    End Function

End Class
