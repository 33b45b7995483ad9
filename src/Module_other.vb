' Looks up a single goods row by serial or id, builds the next per-day bill number for a given
' table and column, and fills a keyed collection with twelve fixed colors. The two query helpers
' build SQL text and run it through objMysql.query_mysql.
Imports MySql.Data.MySqlClient

Module Module_other

    Function SchGoods(ByVal GoodsSn, ByVal mode)
        Dim obj_rs
        Dim result As Object = ""
        Dim sch_str = ""
        Dim col
        ' Any mode other than "SN" searches by gs_id.
        col = If(mode = "SN", "gs_sn", "gs_id")
        sch_str = String.Format(" WHERE {0}=trim('{1}') ", col, MySqlHelper.EscapeString(Convert.ToString(GoodsSn)))
        sch_str = "SELECT * FROM goods" & sch_str & " LIMIT 0,1"
        obj_rs = objMysql.query_mysql(sch_str, "all", MsgBoxResult.No)
        ' With no match, a message is shown and an empty string is returned, so callers must check
        ' for "" before using a row.
        If obj_rs.Count = 0 Then
            MsgBox(_LANGDATA("NOTFOUND"))
            Return result
        End If
        obj_rs = obj_rs(0)
        result = obj_rs
        Return result
    End Function


    Function CreateBill_Sn(ByVal KeyStr, ByVal tab, ByVal col)
        Dim retvalue
        Dim BillSn_pre, Sn_len, FoundBillSn
        ' The prefix is the trimmed, uppercased key plus today's yyyyMMdd.
        BillSn_pre = Trim(UCase(KeyStr)) & Format(Now, "yyyyMMdd")
        Sn_len = Len(BillSn_pre)
        FoundBillSn = ""

        Dim sch_str
        sch_str = "SELECT {0} FROM {3} WHERE LEFT({0},{2})='{1}' ORDER BY {0} DESC LIMIT 0,1 "
        sch_str = String.Format(sch_str, col, BillSn_pre, Sn_len, tab)
        retvalue = objMysql.query_mysql(sch_str, "one", MsgBoxResult.No)
        If retvalue = "" Then
            retvalue = BillSn_pre & Format(1, "0000")
        Else
            ' Increments the last four digits of the highest existing number, so ...0007 becomes
            ' ...0008.
            retvalue = BillSn_pre & Format(Val(Right(retvalue, 4)) + 1, "0000")
        End If
        FoundBillSn = retvalue
        Return FoundBillSn

    End Function

    Function SetMyColorData(ByVal obj, ByVal mode)
        ' Clearing first lets repeated calls reuse keys 0 to 11.
        obj.clear()
        obj.add(0, Color.FromArgb(150, 211, 194))
        obj.add(1, Color.FromArgb(252, 155, 202))
        obj.add(2, Color.FromArgb(255, 154, 1))
        obj.add(3, Color.FromArgb(97, 139, 195))
        obj.add(4, Color.FromArgb(204, 155, 206))
        obj.add(5, Color.FromArgb(255, 204, 159))
        obj.add(6, Color.FromArgb(205, 205, 205))
        obj.add(7, Color.FromArgb(244, 11, 7))
        obj.add(8, Color.FromArgb(156, 255, 254))
        obj.add(9, Color.FromArgb(255, 253, 157))
        obj.add(10, Color.FromArgb(191, 253, 158))
        obj.add(11, Color.FromArgb(2, 250, 4))
        Return ""
    End Function

End Module
