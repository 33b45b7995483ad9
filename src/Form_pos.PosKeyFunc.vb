' Dispatches named POS function keys to actions on the form's input box, text boxes and modal
' dialogs. RunPosKeyFunc reads MainInputVar and, for each key, sets the member, moves input into
' fields, opens a dialog whose Tag decides what happens next, or closes the form once the user
' confirms; it always returns an empty string. DAYCHECKOUT marks open goods_out_main rows closed
' and resets the print rank. Chk_SPC_GOOD turns the typed amount into a cart line, and setGS
' stores layout settings in GS_SetData before building the goods panel.
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    Public Function RunPosKeyFunc(ByVal FuncKey) As Object
        Dim MainInputText = MainInputVar
        Select Case FuncKey
            Case "ENTER"
                Dim VK_RETURN As Object = &HD
                ' Presses and then releases Enter through keybd_event; flag 2 on the second call
                ' marks a key-up.
                Call keybd_event(VK_RETURN, &H2, 0&, 0&)
                Call keybd_event(VK_RETURN, 0, 2&, 0&)
            Case "SET_MEMBER" '設定會員
                SetCust(MainInputText.text)
            Case "ChgFocus" '轉焦點到輸入欄
                MainInputText.Focus()
            Case "ADD_SPC_GOOD_Y"  '折讓
                Chk_SPC_GOOD(-1)
            Case "ADD_SPC_GOOD_N"  '折讓
                Chk_SPC_GOOD(-2)
            Case "EXITPOS" '關閉
                Dim tmpstr, response
                tmpstr = _LANGDATA("CLOSEPOSWIN") & vbNewLine & vbNewLine
                response = MsgBox(tmpstr, vbYesNo, Nothing)
                ' Only a Yes answer stops Timer1 and closes the form; any other answer leaves the
                ' POS open.
                If response = vbYes Then
                    Timer1.Stop()
                    Timer1.Enabled = False
                    Me.Close()
                End If
            Case "SET_OM_NSN"
                Dim tmpstr
                ' The input text is moved into TextBox_UNO and then cleared.
                tmpstr = MainInputText.text
                TextBox_UNO.Text = tmpstr
                MainInputText.text = ""
            Case "SET_INVOICE"  '分號
                Form_EnKb.ShowDialog()
                TextBox_invoice_sn.Text = Form_EnKb.Tag
            Case "CHECK_PRICE" '檢查配貨價
                Dim F As Form_QryPrice = New Form_QryPrice()
                F.ShowDialog()
                If F.Tag = 1 Then
                End If
            Case "CHECK_ACCOUNTS" '檢視暫存帳
                Dim F As Form_CHECK_ACCOUNTS = New Form_CHECK_ACCOUNTS()
                F.ShowDialog()
            Case "DAYCHECKOUT" '結帳
                Dim F As Form_DAYCHECKOUT = New Form_DAYCHECKOUT()
                F.ShowDialog()
                ' Checkout runs only when the dialog sets Tag to 1.
                If F.Tag = 1 Then
                    DAYCHECKOUT()
                End If
            Case "CHG_OM_RANK" '設定列印收銀條

                ' LogMode 1 is written to config before the login dialog opens; Tag 1 then closes
                ' the day as DAYCHECKOUT does.
                _MyConfig.TmpTo_config("LogMode", 1)

                Dim F As Form_login = New Form_login()
                F.ShowDialog()
                If F.Tag = 1 Then
                    DAYCHECKOUT()
                End If
            Case Else
                ' Any key not matched above only shows a message containing its name.
                MsgBox("執行< " & FuncKey & " >的相關處理")
        End Select
        Return ""
    End Function


    Private Function DAYCHECKOUT() As Object
        TextBox_ur_name.Text = _MEMBER_INFO("NAME")
        Dim tmpstr
        ' One statement closes every sale whose om_close is 0 and stamps it with the database's
        ' current time.
        tmpstr = " UPDATE goods_out_main SET "
        tmpstr &= " om_close=1 "
        tmpstr &= ",om_close_date=now() "
        tmpstr &= " WHERE om_close=0 "
        objMysql.query_mysql(tmpstr, "", vbYes)
        SetPosPrintRank("init")
        Return ""
    End Function

    Public Function Chk_SPC_GOOD(ByVal sn) As Object
        Dim tmparr As Dictionary(Of String, String) = New Dictionary(Of String, String)()

        Dim price
        With MainInputVar
            ' Val reads the leading number, so "12abc" gives 12, while empty text gives 0 and
            ' "0.5" gives 0.5; both are rejected because they are below 1.
            price = Val(.text)
        End With
        If price < 1 Then
            MsgBox(_LANGDATA("PLEASEINPUT"))
            Return ""
        End If

        Dim rs_goods = SchGoods(sn, "SN")
        ' On an exception inside the Try no line is added, yet the input is still cleared below.
        Try

            tmparr("SN") = sn
            tmparr("NAME") = _LANGDATA(rs_goods("gs_name"))
            tmparr("PRICE") = price

            setShoping("add", tmparr)
        Catch ex As Exception

        End Try
        With MainInputVar
            .Text = ""
        End With


        Return ""
    End Function

    Private Sub setGS()
        Dim size As New Size(420, 520) '區域大小 
        Dim rows, cols As Integer '排版的行列數

        rows = 8
        cols = 4
        ' Add throws if a key is already present, so these calls succeed only on the first run of
        ' setGS, while Page is set through the indexer and is overwritten instead.
        GS_SetData.Add("tableSize", size)
        GS_SetData.Add("rows", rows)
        GS_SetData.Add("cols", cols)
        GS_SetData.Add("FillMode", TableLayoutPanel_gs.Tag)
        GS_SetData.Add("TLPobj", TableLayoutPanel_gs)
        GS_SetData("Page") = 1

        SetupPanel_GS(GS_SetData)
    End Sub

End Class
