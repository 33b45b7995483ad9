Imports System.Drawing.Printing

Public Class Form_SELLREPORT_PRINT
    ''' <summary>
    ''' Holds the four total labels and a StartX value of 201. It is handed to
    ''' Form_SELLREPORT.SetPanel_count after every page load, so the totals panel is refreshed for
    ''' whichever page the grid shows.
    ''' </summary>
    Public PcountInfo As New Dictionary(Of String, Object)

    Public now_tab As String = "goods_out_main"
    Public now_Adapter As Object
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Copied from Form_SELLREPORT when this form instance is created. The printout uses the filter
    ''' that was active at that moment, not later changes on the report form.
    ''' </summary>
    Public now_Where As String = Form_SELLREPORT.now_Where
    Public mdi_mode As String = ""
    ''' <summary>
    ''' The default of 40 is replaced in Load before the first query, so every query pages by the
    ''' row count the grid can actually fit.
    ''' </summary>
    Public list_PageRec As Object = 40
    Public NOW_ca_name As Object = ""
    Public CaSn As Object
    Public C2Sn As Object
    Public MySubWhere As Object = Form_SELLREPORT.MySubWhere

    Private WithEvents PrintText As New PrintDocument

    Private Sub Form_SELLREPORT_PRINT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DGVHeaderInfo As Object = Form_SELLREPORT.DGVHeaderInfo
        Location = New System.Drawing.Point(0, 0)

        Me.Width = 800
        Me.Height = 700

        PcountInfo.Item("L1") = Label_om_money
        PcountInfo.Item("L2") = Label_om_Odiscount
        PcountInfo.Item("L3") = Label_om_Sdiscount
        PcountInfo.Item("L4") = Label_om_Smoney
        PcountInfo.Item("StartX") = 201
        Dim DataGridViewContentAlignmentRight As Object = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight

        Panel_center.Width = 600
        Panel_center.Height = 1000 '列印用高度
        Panel_center.Location = New System.Drawing.Point((Me.Size.Width - Panel_center.Width) / 2, Panel_center.Location.Y)

        DataGridView_list.Width = Panel_center.Width - 6
        DataGridView_list.Height = Panel_center.Height - Panel_count.Height - 4
        ' Integer division drops a partly visible row. For example, a grid height of 900, a header
        ' of 23 and a row template of 22 give (900-23-2)\22 = 39 rows per page.
        list_PageRec = (DataGridView_list.Height - DataGridView_list.ColumnHeadersHeight - 2) \ DataGridView_list.RowTemplate.Height   '每頁筆數: 表格可完整顯示的列數

        Panel_count.Width = DataGridView_list.Width
        Panel_count.Location = New System.Drawing.Point(Panel_count.Location.X, DataGridView_list.Height + 3)
        Label_title.Text = _LANGDATA("SELLREPORT")
        ' Must run before the column setup below, because the columns named there only exist once
        ' the query result is bound to the grid.
        update_list(1)

        DataGridView_list.RowHeadersVisible = False
        DataGridView_list.Columns("om_no").Visible = False
        DataGridView_list.Columns("ct_sn").Visible = False
        DataGridView_list.Columns("om_tax").Visible = False
        DataGridView_list.Columns("om_close").Visible = False
        DataGridView_list.Columns("om_invoice_sn").Visible = False
        DataGridView_list.Columns("om_uno").Visible = False
        DataGridView_list.Columns("om_close_date").Visible = False
        DataGridView_list.Columns("om_ur_no").Visible = False

        DataGridView_list.Columns("om_date").DisplayIndex = 1
        DataGridView_list.Columns("om_date").Width = 108
        DataGridView_list.Columns("om_date").HeaderText = DGVHeaderInfo("om_date")
        ' The date format comes from the program config with a time appended, so each sale shows
        ' both date and time.
        DataGridView_list.Columns("om_date").DefaultCellStyle.Format = _MyConfig.get_config("DataFromat", "") & " HH:mm:ss"

        DataGridView_list.Columns("om_bill_sn").DisplayIndex = 2
        DataGridView_list.Columns("om_bill_sn").Width = 92
        DataGridView_list.Columns("om_bill_sn").HeaderText = DGVHeaderInfo("om_bill_sn")

        DataGridView_list.Columns("om_money").DisplayIndex = 4
        DataGridView_list.Columns("om_money").Width = 60
        DataGridView_list.Columns("om_money").HeaderText = DGVHeaderInfo("om_money")
        DataGridView_list.Columns("om_money").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_money").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Odiscount").DisplayIndex = 5
        DataGridView_list.Columns("om_Odiscount").Width = 60
        DataGridView_list.Columns("om_Odiscount").HeaderText = DGVHeaderInfo("om_Odiscount")
        DataGridView_list.Columns("om_Odiscount").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Odiscount").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Sdiscount").DisplayIndex = 6
        DataGridView_list.Columns("om_Sdiscount").Width = 60
        DataGridView_list.Columns("om_Sdiscount").HeaderText = DGVHeaderInfo("om_Sdiscount")
        DataGridView_list.Columns("om_Sdiscount").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Sdiscount").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        DataGridView_list.Columns("om_Smoney").DisplayIndex = 10
        DataGridView_list.Columns("om_Smoney").Width = 60
        DataGridView_list.Columns("om_Smoney").HeaderText = DGVHeaderInfo("om_Smoney")
        DataGridView_list.Columns("om_Smoney").HeaderCell.Style.Alignment = DataGridViewContentAlignmentRight
        DataGridView_list.Columns("om_Smoney").DefaultCellStyle.Alignment = DataGridViewContentAlignmentRight

        ' The quoted P is a literal prefix and 0000 pads with zeros, so a rank of 12 displays as
        ' P0012.
        DataGridView_list.Columns("pos_print_rank").DefaultCellStyle.Format = "'P'0000"
        DataGridView_list.Columns("pos_print_rank").Width = 60
        DataGridView_list.Columns("pos_print_rank").HeaderText = DGVHeaderInfo("pos_print_rank")


        DataGridView_list.Columns("ct_name").HeaderText = DGVHeaderInfo("ct_name")

        '---- 關閉排序 2010/05/13 ---- 
        Dim MyConfig As New Dictionary(Of String, Object)
        ' Turns sorting off on the grid, passing an empty options dictionary. This keeps the
        ' on-screen order equal to the query's om_no order that paging depends on.
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_list, MyConfig)


        DataGridView_list.EnableHeadersVisualStyles = False
        DataGridView_list.ReadOnly = True
        DataGridView_list.ColumnHeadersDefaultCellStyle.BackColor = Color.White

        Button_set.Text = _LANGDATA("PRINTSET")
        Button_preview.Text = _LANGDATA("PRINTPREVIEW")
        Button_print.Text = _LANGDATA("PRINTGO")
        Button4.Text = _LANGDATA("CLOSE")
    End Sub

    ''' <summary>
    ''' Counts the filtered rows, derives the page count, clamps the requested page, loads that
    ''' slice into the grid and refreshes the totals. It always returns True.
    ''' </summary>
    Function update_list(ByVal page) As Object
        Dim now_PageNow As Object = Nothing, now_OffsetPage As Integer
        Dim my_ds As New DataSet
        Dim sql As Object = ""
        Dim RecCount As Object
        Dim now_PageRec As Object = list_PageRec

        '--- 這邊看start 要加什麼where ---
        Dim sql_where As Object

        '--- 這邊看start 要加什麼where END ---
        If MySubWhere = "" Then
            ' The sub-filter is appended straight after the main WHERE text, so it must carry its
            ' own leading connector.
            sql_where = now_Where
        Else
            sql_where = now_Where & MySubWhere
        End If

        sql = "SELECT count(*) FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & sql_where
        now_Total_Rec = objMysql.query_mysql(sql, "one", MsgBoxResult.No)

        ' Ceiling division. For example, 85 rows at 39 per page gives 2.18, so 3 pages; 78 rows
        ' gives exactly 2. Zero rows still counts as 1 page so printing has something to draw.
        RecCount = now_Total_Rec / now_PageRec
        If Int(RecCount) < RecCount Then
            now_Total_Page = Int(RecCount) + 1
        Else
            now_Total_Page = RecCount
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        ' A page of 1 or less, or past the last page, falls back to page 1. Page 3 at 39 rows per
        ' page starts at offset 78.
        If Int(page) > 1 And page <= now_Total_Page Then
            now_PageNow = Int(page)
            now_OffsetPage = (now_PageNow - 1) * now_PageRec
        Else
            now_PageNow = 1
            now_OffsetPage = 0
        End If

        now_Page = now_PageNow
        ' The LIMIT clause takes offset then count. Ordering by om_no keeps consecutive pages from
        ' overlapping or skipping rows.
        sql = "SELECT a.*,b.ct_name FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & sql_where & " ORDER BY om_no " & " LIMIT " & now_OffsetPage & "," & now_PageRec
        now_Adapter = objMysql.query_mysql(sql, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(my_ds, now_tab)
        DataGridView_list.DataSource = my_ds.Tables(now_tab)
        DataGridView_list.ClearSelection()
        Form_SELLREPORT.my_DataBindingComplete(DataGridView_list)
        ' Totals are recomputed from the rows now shown, so each printed page carries its own
        ' totals.
        Form_SELLREPORT.SetPanel_count(PcountInfo)
        Return True
    End Function

    ''' <summary>
    ''' Each call prints what the form currently shows, then loads the next page into the grid for
    ''' the following call. The static counter persists across calls and across print jobs. It
    ''' relies on the grid showing page 1 when a job starts, which Load, the preview handler and the
    ''' end of this method each restore.
    ''' </summary>
    Private Sub PrintText_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintText.PrintPage
        Static page As Object = 1
        Dim my_PageSettings As PageSettings = PrintText.DefaultPageSettings
        Dim height As Integer = my_PageSettings.PaperSize.Height - my_PageSettings.Margins.Top - my_PageSettings.Margins.Bottom
        Dim width As Integer = my_PageSettings.PaperSize.Width - my_PageSettings.Margins.Left - my_PageSettings.Margins.Right
        Dim left As Integer = my_PageSettings.Margins.Left
        Dim top As Integer = my_PageSettings.Margins.Top
        Dim buff As Integer
        my_PageSettings = Nothing

        '当前页面的打印方向
        If PrintText.DefaultPageSettings.Landscape Then
            buff = height
            height = width
            width = buff
        End If

        ' Draws the title panel first, then the grid-and-totals panel, onto the page graphics.
        PelratecUtil.MyDraw(Panel_top, e)
        PelratecUtil.MyDraw(Panel_center, e)

        ' On the last page, stopping, resetting the counter and reloading page 1 leave the form
        ' ready for the next job. With a single page, the grid already shows page 1, so the reload
        ' is skipped.
        If page >= now_Total_Page Then
            e.HasMorePages = False
            page = 1
            If now_Total_Page > 1 Then update_list(1)
            Exit Sub
        Else
            e.HasMorePages = True
            page = page + 1
            ' Loads the next page before returning, so that the next PrintPage event draws it.
            update_list(page)
            Exit Sub
        End If

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set.Click
        Dim PageSetupDialog1 As New PageSetupDialog
        With PageSetupDialog1
            .Document = PrintText
            ' The dialog edits a copy that is written back only on OK. Those settings decide the
            ' orientation that PrintPage reads.
            .PageSettings = PrintText.DefaultPageSettings
        End With
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
            PrintText.DefaultPageSettings = PageSetupDialog1.PageSettings
        End If
    End Sub

    Private Sub Button_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_preview.Click
        Dim PPDiag As New PrintPreviewDialog
        Try
            PPDiag.Document = PrintText
            PPDiag.ShowDialog()
            ' Rendering the preview runs PrintPage, which moves the grid through the pages, so
            ' page 1 is reloaded for the screen afterwards. If an error occurs, only a message
            ' saying that preview failed is shown.
            update_list(1)
        Catch ex As Exception
            MessageBox.Show("有錯誤發生!無法預覽!")
        End Try
        PPDiag.Dispose()
    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        Dim PrintDialog1 As New PrintDialog
        PrintDialog1.Document = PrintText
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Printing goes through the same PrintPage sequence as the preview, so the page order
            ' and totals match what was previewed.
            PrintText.Print()
        End If
    End Sub
End Class
