''' <summary>
''' Lists every sale still open (om_close=0) in om_no order, showing its bill number, formatted time
''' and collected amount, and puts the sum of those amounts in Label_money.
''' </summary>
Public Class Form_CHECK_ACCOUNTS

    Private Sub Form_CHECK_ACCOUNTS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only Form_pos's width and height are used to centre the form. For example, 1024×768 and
        ' a 400×300 form give (312, 234).
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        Dim strSQL, rs, r, item, DateFormat, total

        Me.Text = _LANGDATA("CHECK_ACCOUNTS") & _LANGDATA("WINDOWS")
        Label1.Text = _LANGDATA("DAYCHECKOUTMONEY")
        Button1.Text = _LANGDATA("CLOSE")
        ListView_list.Columns.Add(_LANGDATA("DOCKETSN"), 160)
        ListView_list.Columns.Add(_LANGDATA("TRADETIME"), 220)
        ListView_list.Columns.Add(_LANGDATA("COLLECTIONSS"), 110, HorizontalAlignment.Right)

        ' Sales stay open (om_close=0) until the next day checkout.
        DateFormat = _MyConfig.get_config("DataFromat", "") & " HH:mm:ss"
        total = 0
        strSQL = "SELECT om_bill_sn,om_date,om_Smoney FROM goods_out_main WHERE om_close=0 ORDER BY om_no"
        rs = objMysql.query_mysql(strSQL, "all", MsgBoxResult.No)
        For Each r In rs
            item = ListView_list.Items.Add(CStr(r.value("om_bill_sn")))
            item.SubItems.Add(Format(r.value("om_date"), DateFormat))
            item.SubItems.Add(CStr(r.value("om_Smoney")))
            ' Val turns an empty or non-numeric amount into 0, so such a row adds nothing to the
            ' total.
            total += Val(r.value("om_Smoney"))
        Next
        Label_money.Text = total
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
