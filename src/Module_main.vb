Imports MySql.Data.MySqlClient

''' <summary>
''' Holds the state shared across the program's forms and small helpers. It includes the MySQL
''' helper, the language strings in _LANGDATA, member info and PayMoneyInfo. GetLangInfo fills
''' _LANGDATA, which the forms read for their text. SetGcmSel and SetGcs query category rows and
''' pass them to FillSel, which rebuilds a list control. The remaining functions handle SQL results,
''' filter numeric key presses, step pages and beep.
''' </summary>
Module Module_main

    Public objMysql As New _PelratecMysql
    Public oIniInfo As New _PelratecIni
    Public PelratecUtil As New _PelratecUtil
    Public _MyConfig As _PelratecConfig
    Public _LANGDATA As New Dictionary(Of String, String)
    Public PostA1 As New Dictionary(Of Integer, String)
    Public PostA2 As New Dictionary(Of String, Object)
    Public Forms_info As New Dictionary(Of String, Object)
    Public Menu_info As New Dictionary(Of String, Object)
    Public Power_info As New Dictionary(Of String, Boolean)
    Public Pow_tmp As New Dictionary(Of String, Boolean)
    Public _MEMBER_INFO As New Dictionary(Of String, Object)
    Public _MyDefault As New Dictionary(Of String, Object)
    Public PayMoneyInfo As New Dictionary(Of String, Object)

    '讀取語系檔: 每行 KEY=文字
    Function GetLangInfo(ByVal path)
        For Each line In IO.File.ReadAllLines(path)
            Dim pos = InStr(line, "=")
            ' Lines without "=" or starting with "=" are skipped. The key is trimmed and the text
            ' is everything after the first "=", so "AMT=Qty=1" stores "Qty=1" under AMT; a
            ' repeated key overwrites the earlier one.
            If pos > 1 Then _LANGDATA(Trim(Left(line, pos - 1))) = Mid(line, pos + 1)
        Next
        Return ""
    End Function

    Function Tdebug_show(ByVal ProgName, ByVal AppName, ByVal AppAuth)
        Debug.WriteLine(ProgName)
        Debug.WriteLine(AppName)
        Debug.WriteLine(AppAuth)
        Return ""
    End Function

    '主類別下拉選單, "set_spc" 多一個空白(全部)選項
    Function SetGcmSel(ByVal obj, ByVal CaSn, ByVal mode)
        ' In "init" mode the list is left untouched and nothing is queried.
        If mode = "init" Then Return ""
        Dim rs = objMysql.query_mysql("SELECT ca_sn,ca_name FROM goods_cat_main ORDER BY ca_idx", "all", MsgBoxResult.No)
        Return FillSel(obj, rs, "ca_sn", "ca_name", CaSn, mode)
    End Function

    '次類別下拉選單
    Function SetGcs(ByVal obj, ByVal CaSn, ByVal C2Sn, ByVal mode)
        Dim SqlParams As New Dictionary(Of String, Object)
        SqlParams("@ca_sn") = Val(CaSn)
        Dim rs = objMysql.query_mysql("SELECT c2_sn,c2_name FROM goods_cat_2 WHERE ca_sn=@ca_sn ORDER BY c2_idx", "all", MsgBoxResult.No, SqlParams)
        Return FillSel(obj, rs, "c2_sn", "c2_name", C2Sn, mode)
    End Function

    Private Function FillSel(ByVal obj, ByVal rs, ByVal ValCol, ByVal TextCol, ByVal SelVal, ByVal mode)
        obj.Items.Clear()
        ' The extra blank item has value "0" and comes before the queried rows.
        If mode = "set_spc" Then obj.Items.Add(New MyChkbItem("0", ""))
        For Each r In rs
            Dim item As New MyChkbItem(r.value(ValCol), r.value(TextCol))
            obj.Items.Add(item)
            ' Values are compared as strings, and if several rows match, the last one stays
            ' selected.
            If item.value = CStr(SelVal) Then obj.SelectedItem = item
        Next
        Return ""
    End Function

    Function Tmy_ChgPage(ByVal mode, ByVal page)
        ' Any mode other than "-" moves forward one page.
        If mode = "-" Then Return page - 1
        Return page + 1
    End Function

    '0 = 成功; errNo (如 1062 重複) 顯示 msg; 其他錯誤顯示錯誤內容
    Function my_SQLHandling(ByVal result, ByVal errNo, ByVal msg)
        ' Any result that is not an Exception counts as success and returns 0.
        If Not TypeOf result Is Exception Then Return 0
        If TypeOf result Is MySqlException AndAlso result.Number = errNo Then
            MsgBox(msg)
            Return errNo
        End If
        MsgBox(result.Message)
        Return -1
    End Function

    '只接受數字, 一個小數點及倒退鍵; True = 不接受
    Function num_KeyPress(ByVal e As KeyPressEventArgs, ByVal obj As Object) As Boolean
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Then Return False
        ' A dot is allowed only if the text has none yet, so "12" accepts it and "1.2" rejects it;
        ' True means the key is rejected.
        If e.KeyChar = "." Then Return InStr(obj.Text, ".") > 0
        Return True
    End Function

    Function PlayKeySound()
        Try
            Media.SystemSounds.Beep.Play()
        Catch ex As Exception
        End Try
        Return ""
    End Function

End Module
