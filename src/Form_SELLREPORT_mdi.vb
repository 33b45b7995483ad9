''' <summary>
''' Shows the line items of the sale selected in Form_SELLREPORT's grid. Load reads om_no and the
''' bill number from the grid's current row and queries that sale's detail rows with om_no as a
''' parameter. Each row then lists the goods label, quantity, unit price and line amount.
''' </summary>
Public Class Form_SELLREPORT_mdi

    ''' <summary>
    ''' Both fields are filled on load from the selected grid row.
    ''' </summary>
    Public om_no
    Public om_bill_sn

    Private Sub Form_SELLREPORT_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim row_data, sSql, rs, r, d, item
        Dim p As New Dictionary(Of String, Object)

        ' The grid must have a current row. Its bound item is read by column name.
        row_data = Form_SELLREPORT.DataGridView_list.CurrentRow.DataBoundItem
        om_no = row_data("om_no")
        om_bill_sn = row_data("om_bill_sn")

        Me.Text = _LANGDATA("DETAIL") & " - " & _LANGDATA("DOCKETSN") & ": " & om_bill_sn
        GroupBox_detail.Text = Me.Text
        Button_close.Text = _LANGDATA("CLOSE")

        ListView_detail.Columns.Add(_LANGDATA("GOODS"), 220)
        ListView_detail.Columns.Add(_LANGDATA("AMT"), 70, HorizontalAlignment.Right)
        ListView_detail.Columns.Add(_LANGDATA("PRICE1"), 80, HorizontalAlignment.Right)
        ListView_detail.Columns.Add(_LANGDATA("AMOUNT0"), 90, HorizontalAlignment.Right)

        ' The LEFT JOIN keeps detail rows whose goods row is missing. gs_name is then empty for
        ' them.
        sSql = "SELECT a.gs_sn,a.od_amt,a.od_price,b.gs_name FROM goods_out_detail as a LEFT JOIN goods as b ON a.gs_sn=b.gs_sn WHERE a.om_no=@om_no"
        p("@om_no") = om_no
        rs = objMysql.query_mysql(sSql, "all", MsgBoxResult.No, p)

        For Each r In rs
            d = r.value
            ' The displayed goods label comes from PelratecUtil.ChkSpcGoods, given the serial and
            ' name.
            item = ListView_detail.Items.Add(PelratecUtil.ChkSpcGoods(d("gs_sn"), d("gs_name")))
            item.SubItems.Add(d("od_amt"))
            item.SubItems.Add(d("od_price"))
            ' The line amount is quantity times price, e.g. 3 × 25 = 75.
            item.SubItems.Add(d("od_amt") * d("od_price"))
        Next

    End Sub

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub
End Class
