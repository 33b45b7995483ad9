' Lists goods categories in two paged grids: main categories on the left, and on the right the sub
' categories of the chosen main category. update_list loads one page of main rows and sets
' NOW_ca_sn from that page's first row. update_gcs_list then filters sub rows by NOW_ca_sn, so it
' must run after update_list or after a main cell click. Page buttons reload a grid with the page
' that Tmy_ChgPage returns for a direction and the current page. Add and edit buttons set mdi_mode
' and then open a modal dialog.
Option Explicit On
Public Class Form_goods_cat_main

    Public now_tab As String = "goods_cat_main", now_tab2 As String = "goods_cat_2"
    ''' <summary>
    ''' Declared without a type, so both are Object; each holds the adapter returned by the last
    ''' page query of its grid.
    ''' </summary>
    Public now_Adapter, now_Adapter2 'MYSQL Adapter
    ''' <summary>
    ''' In VB.NET the trailing As Integer applies to every name in the list, so all six are Integer.
    ''' </summary>
    Public now_Total_Rec, now_Total_Rec2, now_Total_Page, now_Total_Page2, now_Page, now_Page2 As Integer 'Data total record, total page number, now at page number
    ''' <summary>
    ''' Appended directly after the table name in update_list, so it must be empty or begin with a
    ''' space and a WHERE clause.
    ''' </summary>
    Public now_Where As String = ""                         '記錄insert 當下條件
    Public mdi_mode As String = "", mdi_mode2 As String = ""
    ''' <summary>
    ''' list_PageRec is the number of rows per page in both grids; NOW_ca_sn is the main category
    ''' key that filters the sub grid, and it is 0 when there are no main rows.
    ''' </summary>
    Public list_PageRec = 24, NOW_ca_sn = 0, NOW_ca_name = ""
    Public name_str = _LANGDATA("NAME0")
    Private Sub Form_goods_cat_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '加入MDI母視窗中（已被設定為MDIContainer) 並以最大化方式顯示
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        '調整主類
        DataGridView_gcm.Height = (DataGridView_gcm.RowTemplate.Height * (list_PageRec + 1.5)) - 10
        ' Both grids share the height worked out above: list_PageRec rows plus 1.5 row heights for
        ' the header, minus 10, so with a 22 px row it is 22*25.5-10 = 551.
        DataGridView_gcs.Height = DataGridView_gcm.Height
        GroupBox_gcm.Height = DataGridView_gcm.Height + 60
        GroupBox_gcs.Height = GroupBox_gcm.Height

        ' The grid gets its columns from the bound table, so the column setup below only works
        ' after this call; the call also sets NOW_ca_sn, which update_gcs_list uses.
        update_list(1)

        DataGridView_gcm.Columns("ca_sn").Visible = False
        DataGridView_gcm.Columns("ca_idx").HeaderText = _LANGDATA("RANK0")
        DataGridView_gcm.Columns("ca_idx").DisplayIndex = 1
        DataGridView_gcm.Columns("ca_idx").Width = 70
        DataGridView_gcm.Columns("ca_name").HeaderText = name_str
        ' The name column fills the grid width that column 0 does not take, less 14 px.
        DataGridView_gcm.Columns("ca_name").Width = DataGridView_gcm.Width - DataGridView_gcm.Columns(0).Width - 14

        update_gcs_list(1)

        DataGridView_gcs.Columns("ca_sn").Visible = False
        DataGridView_gcs.Columns("c2_sn").Visible = False
        DataGridView_gcs.Columns("c2_idx").HeaderText = _LANGDATA("RANK0")
        DataGridView_gcs.Columns("c2_idx").DisplayIndex = 1
        DataGridView_gcs.Columns("c2_idx").Width = 70
        DataGridView_gcs.Columns("c2_name").HeaderText = name_str
        DataGridView_gcs.Columns("c2_name").Width = DataGridView_gcs.Width - DataGridView_gcm.Columns(0).Width - 14

        Me.Text = _LANGDATA("GOODS_CAT_MENU")
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_gcm, "")
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_gcs, "")

        GroupBox_gcm.Text = _LANGDATA("GOODS") & _LANGDATA("CAT_MAIN")
        GroupBox_gcs.Text = _LANGDATA("GOODS") & _LANGDATA("CAT_SUB")

        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")

        Button_up2.Text = _LANGDATA("PREVPAGE")
        Button_np2.Text = _LANGDATA("NEXTPAGE")
        Button_add2.Text = _LANGDATA("ADD")
        Button_mdi2.Text = _LANGDATA("EDIT")
    End Sub

    '更新顯示 LIST
    Public Function update_list(ByVal page)
        Dim now_Page_Rec = list_PageRec, now_Start As Integer, query_str As Object, ds As New DataSet
        Dim total_pages

        query_str = ""
        query_str = "SELECT count(*) FROM " & now_tab & now_Where

        now_Total_Rec = objMysql.query_mysql(query_str, "one", MsgBoxResult.No)

        ' Rounds up to whole pages: 50 rows give 50/24 = 2.08, so 3 pages; 48 rows give exactly 2;
        ' 0 rows still give 1 page.
        total_pages = now_Total_Rec / now_Page_Rec
        If Int(total_pages) < total_pages Then
            now_Total_Page = Int(total_pages) + 1
        Else
            now_Total_Page = total_pages
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If

        ' A requested page of 1 or less, or past the last page, falls back to page 1, not the last
        ' page; for page 2 the offset is (2-1)*24 = 24.
        If Int(page) > 1 And page <= now_Total_Page Then
            now_Page = Int(page)
            now_Start = (now_Page - 1) * now_Page_Rec
        Else
            now_Page = 1
            now_Start = 0
        End If

        Label_page.Text = _LANGDATA("PAGE1") & ": " & now_Page & " / " & now_Total_Page     '顯示頁數

        ' MySQL LIMIT takes offset,count, so this returns at most list_PageRec rows ordered by
        ' ca_idx.
        query_str = "SELECT * FROM " & now_tab & now_Where & " ORDER BY ca_idx " & " LIMIT " & now_Start & "," & now_Page_Rec

        now_Adapter = objMysql.query_mysql(query_str, "Adapter", MsgBoxResult.No)

        now_Adapter.Fill(ds, now_tab)
        DataGridView_gcm.DataSource = ds.Tables(now_tab)

        ' With no main rows, the edit button is hidden and NOW_ca_sn drops to 0, so the sub grid
        ' queries ca_sn 0; NOW_ca_name keeps its old value.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            NOW_ca_sn = 0
        Else
            Button_mdi.Visible = True
            ' Otherwise the first row of the page becomes the current main category, which also
            ' happens after every page change.
            NOW_ca_sn = DataGridView_gcm.DataSource.Rows(0)("ca_sn")
            NOW_ca_name = DataGridView_gcm.DataSource.Rows(0)("ca_name")
        End If
        Return True
    End Function
    '更新顯示 LIST
    Public Function update_gcs_list(ByVal page)
        Dim now_Page_Rec = list_PageRec, now_Start As Integer, query_str As Object, ds As New DataSet, where_str
        Dim total_pages

        query_str = ""
        ' Sub rows are limited to the current main category, so this must run after NOW_ca_sn is
        ' set.
        where_str = " WHERE ca_sn= trim('" & NOW_ca_sn & "') "
        query_str = "SELECT count(*) FROM " & now_tab2 & where_str

        now_Total_Rec2 = objMysql.query_mysql(query_str, "one", MsgBoxResult.No)

        total_pages = now_Total_Rec2 / now_Page_Rec
        If Int(total_pages) < total_pages Then
            now_Total_Page2 = Int(total_pages) + 1
        Else
            now_Total_Page2 = total_pages
            If now_Total_Page2 = 0 Then
                now_Total_Page2 = 1
            End If
        End If

        ' Same rule as the main list: an out-of-range page resets to page 1.
        If Int(page) > 1 And page <= now_Total_Page2 Then
            now_Page2 = Int(page)
            now_Start = (now_Page2 - 1) * now_Page_Rec
        Else
            now_Page2 = 1
            now_Start = 0
        End If

        Label_page2.Text = _LANGDATA("PAGE1") & ": " & now_Page2 & " / " & now_Total_Page2     '顯示頁數

        query_str = "SELECT * FROM " & now_tab2 & where_str & " ORDER BY c2_idx " & " LIMIT " & now_Start & "," & now_Page_Rec

        now_Adapter2 = objMysql.query_mysql(query_str, "Adapter", MsgBoxResult.No)

        now_Adapter2.Fill(ds, now_tab2)
        DataGridView_gcs.DataSource = ds.Tables(now_tab2)

        ' The edit button is only shown when the chosen main category has sub rows.
        If now_Total_Rec2 = 0 Then
            Button_mdi2.Visible = False
        Else
            Button_mdi2.Visible = True
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        mdi_mode = "add"
        Dim add_mdi As New Form_gcm_mdi

        ' ShowDialog blocks until the dialog closes, and the new instance is disposed right after.
        add_mdi.ShowDialog()
        add_mdi.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        ' Uses the VB default form instance instead of a new one, so nothing is disposed here.
        Form_gcm_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub DataGridView_gcm_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_gcm.CellClick
        ' Clicks can arrive with no current row, for example on an empty grid.
        If DataGridView_gcm.CurrentRow Is Nothing Then Exit Sub
        Dim row = DataGridView_gcm.CurrentRow.Index, dataBond_row

        dataBond_row = DataGridView_gcm.DataSource.Rows(row)
        ' The clicked row's key becomes NOW_ca_sn, and the sub grid restarts at page 1 for that
        ' category.
        NOW_ca_sn = CInt(dataBond_row("ca_sn"))

        update_gcs_list(1)
    End Sub

    Private Sub Button_up2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up2.Click
        update_gcs_list(Tmy_ChgPage("-", now_Page2))
    End Sub

    Private Sub Button_np2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np2.Click
        update_gcs_list(Tmy_ChgPage("+", now_Page2))
    End Sub

    Private Sub Button_add2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add2.Click
        ' Sets the shared mdi_mode field before the sub category dialog opens.
        mdi_mode = "add"
        Dim add_mdi2 As New Form_gcs_mdi

        add_mdi2.ShowDialog()
        add_mdi2.Dispose()
    End Sub

    Private Sub Button_mdi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi2.Click
        mdi_mode = "mdi"
        ' Like the main edit button, this shows the default instance of the dialog.
        Form_gcs_mdi.ShowDialog()
    End Sub
End Class
