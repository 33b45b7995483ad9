' Shows a paged sales report from the goods_out_main table, joined to cust for customer names and
' filtered by the date range in two pickers, with a yellow panel of column totals under the grid.
' Load lays out the grid and totals panel, registers the total labels in PcountInfo, binds the
' first page through update_list, and only then styles the columns, which binding creates. Every
' refresh goes through update_list: Set_SEACH rebuilds MySubWhere, and the page query and the SUM
' query in SetPanel_count append that same clause to now_Where, so the totals always cover the
' same rows as the list. The paging buttons and both date pickers call update_list again.
Imports MySql.Data.MySqlClient

Public Class Form_SELLREPORT
    ''' <summary>
    ''' Table name used in the count, page and SUM queries, and also as the name of the DataSet
    ''' table that is filled and bound.
    ''' </summary>
    Public now_tab As String = "goods_out_main"
    ''' <summary>
    ''' Adapter returned for the most recent page query; it is replaced on every refresh.
    ''' </summary>
    Public now_Adapter As Object
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Leading part of the WHERE text; Load sets it to a single space so that MySubWhere, which
    ''' begins with WHERE, can be appended after it.
    ''' </summary>
    Public now_Where As String = ""

    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page, used for the LIMIT size and for sizing the grid to fit one page.
    ''' </summary>
    Public list_PageRec = 20

    Public NOW_ca_name = ""
    Public CaSn
    Public C2Sn

    ''' <summary>
    ''' WHERE clause for the date range, rebuilt by Set_SEACH before each list query.
    ''' </summary>
    Public MySubWhere
    ''' <summary>
    ''' Links the four total labels and the x position of the first one, which SetPanel_count reads
    ''' by key.
    ''' </summary>
    Public PcountInfo As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Localized header text of each styled column, keyed by column name.
    ''' </summary>
    Public DGVHeaderInfo As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Embeds the form in main_win as a borderless, maximized MDI child.
    ''' </summary>
    Private Sub Form_SELLREPORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = My.Forms.main_win
        Me.WindowState = FormWindowState.Maximized

        Dim DataGridViewContentAlignmentRight = DataGridViewContentAlignment.MiddleRight

        ' Both pickers show dates in the configured format, which Set_SEACH then sends into SQL as
        ' text.
        DateTimePicker_S.CustomFormat = _MyConfig.get_config("DataFromat", "")
        DateTimePicker_S.Format = DateTimePickerFormat.Custom

        DateTimePicker_E.CustomFormat = _MyConfig.get_config("DataFromat", "")
        DateTimePicker_E.Format = DateTimePickerFormat.Custom

        now_Where = " "
        MySubWhere = ""

        ' Sizes the grid for one page plus the header. With a row height of 22, this gives 22 *
        ' 21.5 - 10 = 463 pixels.
        DataGridView_list.Height = (DataGridView_list.RowTemplate.Height * (list_PageRec + 1.5)) - 10 ' +1.5 是HEADER 15是跟上面GroupBox_goods  'padding = 10
        GroupBox_goods.Height = DataGridView_list.Height + Panel_count.Height + 5 + DataGridView_list.Top + 5   ' 10 = padding   '5,是DataGridView_list跟 Panel_count的間隔
        GroupBox_goods.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        ' Centres the group box in the form.
        GroupBox_goods.Location = New Point((Me.Size.Width - GroupBox_goods.Width) / 2, (Me.Size.Height - GroupBox_goods.Height) / 2)
        DataGridView_list.Width = GroupBox_goods.Width - 10

        PcountInfo("L1") = Label_om_money
        PcountInfo("L2") = Label_om_Odiscount
        PcountInfo("L3") = Label_om_Sdiscount
        PcountInfo("L4") = Label_om_Smoney
        ' X position of the first total label. SetPanel_count places the labels at 257, 318, 379
        ' and 440.
        PcountInfo("StartX") = 257

        ' The column lookups below need the columns that binding the first result table creates,
        ' so the list must be loaded first.
        update_list(1)

        DataGridView_list.Columns("om_no").Visible = False
        DataGridView_list.Columns("ct_sn").Visible = False
        DataGridView_list.Columns("om_tax").Visible = False
        DataGridView_list.Columns("om_close").Visible = False
        DataGridView_list.Columns("om_invoice_sn").Visible = False
        DataGridView_list.Columns("om_uno").Visible = False
        DataGridView_list.Columns("om_close_date").Visible = False
        DataGridView_list.Columns("om_ur_no").Visible = False

        ' DisplayIndex values set the visible column order: date, bill number, then the money
        ' columns.
        DataGridView_list.Columns("om_date").DisplayIndex = 1
        DataGridView_list.Columns("om_date").Width = 102
        DataGridView_list.Columns("om_date").HeaderText = _LANGDATA("TRADETIME")
        DGVHeaderInfo("om_date") = DataGridView_list.Columns("om_date").HeaderText
        ' Appends the time to the configured date format so that trade times show to the second.
        DataGridView_list.Columns("om_date").DefaultCellStyle.Format = _MyConfig.get_config("DataFromat", "") & " HH:mm:ss" ' "yyyy/MM/dd HH:mm:ss"

        DataGridView_list.Columns("om_bill_sn").DisplayIndex = 2
        DataGridView_list.Columns("om_bill_sn").Width = 114
        DataGridView_list.Columns("om_bill_sn").HeaderText = _LANGDATA("DOCKETSN")
        DGVHeaderInfo("om_bill_sn") = DataGridView_list.Columns("om_bill_sn").HeaderText

        DataGridView_list.Columns("om_money").DisplayIndex = 4
        DataGridView_list.Columns("om_money").Width = 60
        DataGridView_list.Columns("om_money").HeaderText = _LANGDATA("AMOUNT1")
        DGVHeaderInfo("om_money") = DataGridView_list.Columns("om_money").HeaderText
        DataGridView_list.Columns("om_money").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_money").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Odiscount").DisplayIndex = 5
        DataGridView_list.Columns("om_Odiscount").Width = 60
        DataGridView_list.Columns("om_Odiscount").HeaderText = _LANGDATA("SHOPING_DISCOUNT")
        DGVHeaderInfo("om_Odiscount") = DataGridView_list.Columns("om_Odiscount").HeaderText
        DataGridView_list.Columns("om_Odiscount").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Odiscount").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Sdiscount").DisplayIndex = 6
        DataGridView_list.Columns("om_Sdiscount").Width = 60
        DataGridView_list.Columns("om_Sdiscount").HeaderText = _LANGDATA("DISCOUNT_INPUT")
        DGVHeaderInfo("om_Sdiscount") = DataGridView_list.Columns("om_Sdiscount").HeaderText
        DataGridView_list.Columns("om_Sdiscount").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Sdiscount").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Smoney").DisplayIndex = 10
        DataGridView_list.Columns("om_Smoney").Width = 60
        DataGridView_list.Columns("om_Smoney").HeaderText = _LANGDATA("COLLECTIONSS")
        DGVHeaderInfo("om_Smoney") = DataGridView_list.Columns("om_Smoney").HeaderText
        DataGridView_list.Columns("om_Smoney").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Smoney").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        ' The literal P plus four zero-padded digits shows a rank of 7 as P0007.
        DataGridView_list.Columns("pos_print_rank").DefaultCellStyle.Format = "'P'0000"
        DataGridView_list.Columns("pos_print_rank").Width = 50
        DataGridView_list.Columns("pos_print_rank").HeaderText = _LANGDATA("POSPRINTRANK")
        DGVHeaderInfo("pos_print_rank") = DataGridView_list.Columns("pos_print_rank").HeaderText

        '-----------------------------------
        DataGridView_list.Columns("ct_name").HeaderText = _LANGDATA("CUST")
        DGVHeaderInfo("ct_name") = DataGridView_list.Columns("ct_name").HeaderText


        PelratecUtil.MyCloseDataGridViewSort(DataGridView_list, "")

        Me.Text = _LANGDATA("SELLREPORT")
        GroupBox_goods.Text = _LANGDATA("SELLREPORT")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_mdi.Text = _LANGDATA("DETAIL")
        Button_export.Text = _LANGDATA("EXPORT")
        Button_print.Text = _LANGDATA("PRINT")

        Dim bg_color
        ' Pale yellow background for the totals strip.
        bg_color = Color.FromArgb(255, 255, 221) '#FFFFDD' 

        Panel_count.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom   'Mono: 只錨定 Left 時, 設定位置後會上移半個標題高
        ' Keeps the totals panel 5 pixels above the bottom edge of the group box.
        Panel_count.Location = New Point(Panel_count.Location.X, GroupBox_goods.Height - Panel_count.Height - 5)
        Panel_count.BackColor = bg_color
        Panel_count.Width = DataGridView_list.Width

    End Sub

    ''' <summary>
    ''' Sums the four money columns over every row that matches the current filter, not just the
    ''' visible page. It writes the sums into the labels from InfoObj, which sit side by side at y =
    ''' 3.
    ''' </summary>
    Function SetPanel_count(ByVal InfoObj) As Object
        Dim m_L1, m_L2, m_L3, m_L4, rs, sSql, whSql, m_StartX, Lw, Lx

        m_L1 = InfoObj("L1")
        m_L2 = InfoObj("L2")
        m_L3 = InfoObj("L3")
        m_L4 = InfoObj("L4")

        m_StartX = InfoObj("StartX")

        If MySubWhere = "" Then
            whSql = now_Where
        Else
            whSql = now_Where & MySubWhere
        End If

        sSql = "SELECT SUM(a.om_money) as Som_money,SUM(a.om_Odiscount) as Som_Odiscount ,SUM(a.om_Sdiscount) as Som_Sdiscount,SUM(a.om_Smoney) as Som_Smoney"
        sSql &= " FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & whSql
        rs = _
            objMysql.query_mysql(sSql, "all", MsgBoxResult.No)

        ' The SUM query without GROUP BY yields a single row.
        Dim r1 = rs(0)
        Lw = 3
        Lx = m_StartX
        Dim W = 60

        ' Each label is 60 pixels wide with a 1-pixel gap. AutoEllipsis truncates sums that are
        ' too wide for it.
        m_L1.Location = New Point(Lx, Lw)
        m_L1.Width = W
        m_L1.Text = r1("Som_money")
        m_L1.AutoEllipsis = True

        Lx += W + 1 : m_L2.Location = New Point(Lx, Lw)
        m_L2.Width = W
        m_L2.Text = r1("Som_Odiscount")
        m_L2.AutoEllipsis = True

        Lx += W + 1 : m_L3.Location = New Point(Lx, Lw)
        m_L3.Width = W
        m_L3.Text = r1("Som_Sdiscount")
        m_L3.AutoEllipsis = True

        Lx += W + 1 : m_L4.Location = New Point(Lx, Lw)
        m_L4.Width = W
        m_L4.Text = r1("Som_Smoney")
        m_L4.AutoEllipsis = True



        Return ""
    End Function

    ''' <summary>
    ''' Refreshes the filter, counts the matching rows, works out the page count, binds the
    ''' requested page and updates the totals. A page number outside the valid range shows page 1
    ''' instead.
    ''' </summary>
    Function update_list(ByVal page) As Object
        Dim PageRec, nowPage, sSql, Total_Page, whSql
        Dim myPageRce As Integer


        PageRec = list_PageRec
        Dim tempds As New DataSet
        sSql = ""
        '----------------------------------------------


        Set_SEACH(1)

        ' MySubWhere has just been rebuilt from the pickers, so this filter reflects their current
        ' values.
        If MySubWhere = "" Then
            whSql = now_Where
        Else
            whSql = now_Where & MySubWhere
        End If

        sSql = "SELECT count(*) FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & whSql
        now_Total_Rec = objMysql.query_mysql(sSql, "one", MsgBoxResult.No)

        ' The division keeps the fraction. For example, 45 rows give 2.25, which rounds up to 3
        ' pages, and 40 rows give exactly 2.
        Total_Page = now_Total_Rec / PageRec

        If Int(Total_Page) < Total_Page Then
            now_Total_Page = Int(Total_Page) + 1
        Else
            now_Total_Page = Total_Page
            ' With no rows, the count of 0 pages is raised to 1 so that the label reads 1 / 1.
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If

        ' over Total_Page 從 default 開始
        If (Int(page) > 1 And page <= now_Total_Page) Then
            ' Converts the page to a row offset: page 3 with 20 rows per page gives LIMIT 40,20.
            ' Page 1 also falls through to the else branch with offset 0.
            nowPage = Int(page)
            myPageRce = (nowPage - 1) * PageRec
        Else
            nowPage = 1
            myPageRce = 0
        End If

        now_Page = nowPage
        Label_page.Text = _LANGDATA("PAGE1") & ": " & nowPage & " / " & now_Total_Page
        ' Ordering by om_no keeps each page boundary stable between requests.
        sSql = "SELECT a.*,b.ct_name FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & whSql & " ORDER BY om_no " & " LIMIT " & myPageRce & "," & PageRec

        now_Adapter = objMysql.query_mysql(sSql, "Adapter", MsgBoxResult.No)

        ' Fills a new DataSet on every call, so the grid never mixes rows from earlier pages.
        now_Adapter.Fill(tempds, now_tab)
        DataGridView_list.DataSource = tempds.Tables(now_tab)

        ' With no matching rows, the detail, print and export buttons are hidden.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            Button_print.Visible = False
            Button_export.Visible = False
        Else
            Button_mdi.Visible = True
            Button_print.Visible = True
            Button_export.Visible = True
        End If

        ' Runs after binding because it edits the bound rows.
        my_DataBindingComplete(DataGridView_list)

        SetPanel_count(PcountInfo)

        Return True
    End Function

    ''' <summary>
    ''' The page number from Tmy_ChgPage goes to update_list, which resets an out-of-range value to
    ''' page 1.
    ''' </summary>
    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    ''' <summary>
    ''' Sets mdi_mode to detail before opening the detail form modally.
    ''' </summary>
    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "detail"
        Dim tform As New Form_SELLREPORT_mdi
        tform.ShowDialog()
    End Sub

    Private Sub DataGridView_list_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView_list.CellFormatting
    End Sub

    Private Sub DataGridView_list_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_list.DataBindingComplete
    End Sub

    ''' <summary>
    ''' Builds an inclusive WHERE clause on the date part of om_date from the pickers' text. The
    ''' comparison is between strings, so the range only holds when the picker format gives the same
    ''' year/month/day layout as '%Y/%m/%d'.
    ''' </summary>
    Private Function Set_SEACH(ByVal mode) As Object
        Dim S_cYear, E_cYear
        S_cYear = DateTimePicker_S.Text
        E_cYear = DateTimePicker_E.Text
        MySubWhere = String.Format(" WHERE (date_format(om_date , '%Y/%m/%d') >= '{0}' and date_format(om_date , '%Y/%m/%d') <= '{1}' ) ", S_cYear, E_cYear)

        Return ""
    End Function

    ''' <summary>
    ''' Goes through each grid row. For rows whose ct_sn is -1, it writes the localized
    ''' default-customer name into the bound row, replacing whatever the join returned. The change
    ''' only affects the in-memory table.
    ''' </summary>
    Public Function my_DataBindingComplete(ByVal DGVobj) As Object
        Dim j, row_view, maxi, dgvAllobj

        maxi = DGVobj.RowCount
        dgvAllobj = DGVobj.Rows
        For j = 0 To maxi - 1
            row_view = dgvAllobj(j).DataBoundItem
            If row_view("ct_sn") = -1 Then
                row_view("ct_name") = _LANGDATA("DEFAULTCUST")
            End If
        Next

        Return ""
    End Function

    Private Sub Label_om_Smoney_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_om_Smoney.MouseHover

    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        Dim tform As New Form_SELLREPORT_PRINT
        tform.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any change to either date reloads the list from page 1.
    ''' </summary>
    Private Sub DateTimePicker_S_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker_S.ValueChanged
        update_list(1)
    End Sub

    Private Sub DateTimePicker_E_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker_E.ValueChanged
        update_list(1)
    End Sub
    Private Sub Button_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_export.Click
        ' Opens the export form without blocking this one.
        ToExcel.Show()
    End Sub
End Class
