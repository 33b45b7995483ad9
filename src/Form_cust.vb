''' <summary>
''' Shows customers as a paged grid inside main_win. update_list counts the rows, works out the page
''' count, fetches one page with LIMIT and rebinds the grid. Add and Edit open Form_cust_mdi, which
''' reads mdi_mode, the current grid row, the labels and now_tab from this form, then calls
''' update_list to refresh.
''' </summary>
Public Class Form_cust

    ''' <summary>
    ''' The table name is concatenated into every query here and in Form_cust_mdi.
    ''' </summary>
    Public now_tab As String = "cust"
    Public now_Adapter
    ''' <summary>
    ''' All three are Integer. now_Page is kept so that edits and deletes can refresh the same page.
    ''' </summary>
    Public now_Total_Rec, now_Total_Page, now_Page As Integer
    Public mdi_mode As String = ""
    Public list_PageRec = 20
    ''' <summary>
    ''' These labels are read once, when the form instance is created, and are shared with the edit
    ''' dialog.
    ''' </summary>
    Public no_str = _LANGDATA("CUSTNO"), name_str = _LANGDATA("NAME0")

    Private Sub Form_cust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        ' The grid is sized for 20 rows plus a header. For example, a row height of 22 gives 22 ×
        ' 21.5 - 10 = 463.
        DataGridView_cust.Height = (DataGridView_cust.RowTemplate.Height * (list_PageRec + 1.5)) - 10
        GroupBox_cust.Height = DataGridView_cust.Height + 60

        ' The columns exist only after the first bind.
        update_list(1)

        DataGridView_cust.Columns("ct_sn").Visible = False
        DataGridView_cust.Columns("ct_no").HeaderText = no_str
        DataGridView_cust.Columns("ct_no").Width = 120
        DataGridView_cust.Columns("ct_name").HeaderText = name_str
        DataGridView_cust.Columns("ct_name").Width = 240
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_cust, "")

        Me.Text = _LANGDATA("CUST_MENU")
        GroupBox_cust.Text = _LANGDATA("CUST_MENU")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")
    End Sub

    ''' <summary>
    ''' Returns True after binding. The grid columns are recreated from the new table each time.
    ''' </summary>
    Public Function update_list(ByVal page)
        Dim now_Start As Integer, query_str As Object, ds As New DataSet, total_pages

        query_str = "SELECT count(*) FROM " & now_tab
        now_Total_Rec = objMysql.query_mysql(query_str, "one", MsgBoxResult.No)

        ' Partial pages round up. For example, 45 rows give 2.25, so 3 pages; 40 rows give 2; 0
        ' rows still count as 1.
        total_pages = now_Total_Rec / list_PageRec
        If Int(total_pages) < total_pages Then
            now_Total_Page = Int(total_pages) + 1
        Else
            now_Total_Page = total_pages
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        ' A page below 2 or past the last page falls back to 1. Page 3 starts at row 40.
        If Int(page) > 1 And page <= now_Total_Page Then
            now_Page = Int(page)
            now_Start = (now_Page - 1) * list_PageRec
        Else
            now_Page = 1
            now_Start = 0
        End If

        Label_page.Text = _LANGDATA("PAGE1") & ": " & now_Page & " / " & now_Total_Page

        query_str = "SELECT ct_sn, ct_no, ct_name FROM " & now_tab & " ORDER BY ct_no LIMIT " & now_Start & "," & list_PageRec
        now_Adapter = objMysql.query_mysql(query_str, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(ds, now_tab)
        DataGridView_cust.DataSource = ds.Tables(now_tab)

        ' Edit is hidden when the table is empty, because there is then no row to edit.
        Button_mdi.Visible = (now_Total_Rec > 0)
        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        mdi_mode = "add"
        ' Add uses a fresh instance and disposes it. Edit uses the default form instance.
        Dim f As New Form_cust_mdi
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        Form_cust_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Tmy_ChgPage gives the target page, and update_list clamps it.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub
End Class
