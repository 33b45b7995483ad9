''' <summary>
''' Shows a paged grid of goods rows from the MySQL "goods" table, filtered by a main category combo
''' and a sub category combo. Load sets up layout, fills page 1, then names and sizes the bound
''' columns. A category change stores a filter fragment in MySubWhere and reloads from page 1, and
''' the paging buttons pass that same fragment along with the moved page. update_list is the only
''' path to the database: it counts matching rows, derives the page count, clamps the requested page
''' and fetches that slice. The add and edit buttons set mdi_mode before opening the Form_goods_mdi
''' dialog.
''' </summary>
Public Class Form_goods

    Public now_tab As String = "goods"
    Public now_Adapter
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Base WHERE clause, reset on Load; filter fragments are appended straight after it, so each
    ''' must start with " and ".
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page, used both for the LIMIT size and for the grid height.
    ''' </summary>
    Public list_PageRec = 20
    Public NOW_ca_name = ""
    Public lang_cm = _LANGDATA.Item("CAT_MAIN")
    Public lang_cs = _LANGDATA.Item("CAT_SUB")
    Public CaSn
    Public C2Sn
    ''' <summary>
    ''' Current filter fragment, kept so that paging keeps the chosen category.
    ''' </summary>
    Public MySubWhere

    Private Sub Form_goods_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None         '無邊框
        Me.MdiParent = main_win
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.now_Where = " WHERE gs_sn >0 "
        MySubWhere = ""
        Me.DataGridView_goods.MultiSelect = False
        ' Leaves room for 20 rows plus the header: a 22-pixel row template gives 22 × 21.5 − 10 =
        ' 463 pixels.
        Me.DataGridView_goods.Height = Me.DataGridView_goods.RowTemplate.Height * (Me.list_PageRec + 1.5) - 10               '設定表格可顯示高度
        Me.GroupBox_goods.Height = Me.DataGridView_goods.Height + 60                                             '設定DATAGRID的GROUPBOX
        Me.GroupBox_goods.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Bottom + AnchorStyles.Right
        ' Centres the group box in the maximised form.
        Me.GroupBox_goods.Location = New Point(CInt((Me.Size.Width - Me.GroupBox_goods.Width) / 2), CInt((Me.Size.Height - Me.GroupBox_goods.Height) / 2))
        ' The grid must be bound before the column settings below, because its columns come from
        ' the fetched table.
        Call Me.update_list(1, "")
        Call PelratecUtil.MyCloseDataGridViewSort(Me.DataGridView_goods, "")         '鎖定欄位文字向上排列
        Me.DataGridView_goods.Columns("gs_sn").Visible = False
        Me.DataGridView_goods.Columns("gs_ps").Visible = False
        Me.DataGridView_goods.Columns("ca_sn").Visible = False
        Me.DataGridView_goods.Columns("c2_sn").Visible = False
        Me.DataGridView_goods.Columns("gs_show").Visible = False

        Me.DataGridView_goods.Columns("gs_id").HeaderText = _LANGDATA.Item("ID")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_bcode").HeaderText = _LANGDATA.Item("BARCODE")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_name").HeaderText = _LANGDATA.Item("NAME1")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_price0").HeaderText = _LANGDATA.Item("PRICE")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_cost").HeaderText = _LANGDATA.Item("COST")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_unit").HeaderText = _LANGDATA.Item("UNIT")          '設定資料格TITLE
        Me.DataGridView_goods.Columns("gs_id").Width = 90
        Me.DataGridView_goods.Columns("gs_name").Width = 120
        Me.DataGridView_goods.Columns("gs_name").Width = 180
        Me.DataGridView_goods.Columns("gs_price0").Width = 80
        Me.DataGridView_goods.Columns("gs_cost").Width = 80
        Me.DataGridView_goods.Columns("gs_unit").Width = 74

        Me.Text = _LANGDATA.Item("GOODS_MENU")
        Me.GroupBox_goods.Text = _LANGDATA.Item("GOODS_MENU")
        Me.Button_up.Text = _LANGDATA.Item("PREVPAGE")
        Me.Button_np.Text = _LANGDATA.Item("NEXTPAGE")
        Me.Button_add.Text = _LANGDATA.Item("ADD")
        Me.Button_mdi.Text = _LANGDATA.Item("EDIT")
        Me.Label_gcm.Text = lang_cm
        Me.Label_gcs.Text = lang_cs

        SetGcmSel(Me.ComboBox_gcm, Me.CaSn, "set_spc")

    End Sub

    Private Sub ComboBox_gcm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_gcm.TextChanged
        ChgGsm(Me.ComboBox_gcm)
    End Sub

    Private Sub ComboBox_gcs_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_gcs.TextChanged
        Dim TmpObj As MyChkbItem
        ' An empty sub category falls back to the main category filter in the ElseIf branch.
        If ComboBox_gcs.Text <> "" Then
            ' TmpObj stays Nothing when no item is selected, which sends C2Sn to 0 and clears the
            ' filter.
            If Me.ComboBox_gcs.SelectedIndex >= 0 Then TmpObj = TryCast(ComboBox_gcs.Items(Me.ComboBox_gcs.SelectedIndex), MyChkbItem) '重新取得更新過資料的資料
            If Not TmpObj Is Nothing Then
                Me.C2Sn = TmpObj.value
            Else
                Me.C2Sn = 0
            End If
            '檢查CAT_SN=0
            If Me.C2Sn = 0 Then
                Me.MySubWhere = ""
            Else
                ' The sub category filter replaces the main category fragment rather than adding
                ' to it; Val forces a number into the clause.
                Me.MySubWhere = " and c2_sn=trim('" & Val(Me.C2Sn) & "')"
            End If

            update_list(1, Me.MySubWhere)
        ElseIf Me.ComboBox_gcm.Text <> "" Then
            Me.C2Sn = 0
            Me.MySubWhere = " and ca_sn=trim('" & Val(Me.CaSn) & "')"
            update_list(1, Me.MySubWhere)
        End If

    End Sub

    ''' <summary>
    ''' Resolves CaSn from the main combo, refreshes the sub combo for it, then reloads page 1 with
    ''' the matching filter.
    ''' </summary>
    Function ChgGsm(ByVal obj)
        Dim TmpObj As MyChkbItem
        If (obj.Text <> "") Then
            If Me.ComboBox_gcm.SelectedIndex >= 0 Then TmpObj = TryCast(obj.Items.Item(Me.ComboBox_gcm.SelectedIndex()), MyChkbItem) '重新取得更新過資料的資料
            If Not TmpObj Is Nothing Then
                Me.CaSn = TmpObj.value
            Else
                Call MsgBox(_LANGDATA.Item("PLEASEINPUT") & Me.lang_cm)
                ' Stops here without refreshing the list when typed text selects no item or the
                ' selected item is not a MyChkbItem.
                Return ""
            End If
        Else
            ' Empty main text means no category, so CaSn 0 leads to the unfiltered list.
            Me.CaSn = 0
        End If
        ' The sub combo is refilled for the new CaSn before the list reloads.
        Call SetGcs(Me.ComboBox_gcs, Me.CaSn, Me.C2Sn, "set_spc")
        If Me.CaSn = 0 Then
            Me.MySubWhere = ""
        Else
            Me.MySubWhere = " and ca_sn=trim('" & Val(Me.CaSn) & "')"
        End If
        update_list(1, Me.MySubWhere)

        Return ""

    End Function

    ''' <summary>
    ''' Returns True once the grid, page label and edit button reflect the requested page of rows
    ''' matching now_Where plus subWhere.
    ''' </summary>
    Function update_list(ByVal page, ByVal subWhere)
        Dim NowPage
        Dim now_Page_Rec = Me.list_PageRec
        Dim now_Start As Integer
        Dim mydata As New DataSet
        Dim query_str = ""
        Dim tmp_where, total_pages
        If subWhere = "" Then
            tmp_where = now_Where
        Else
            tmp_where = now_Where & subWhere
        End If
        query_str = "SELECT count(*) FROM " & now_tab & tmp_where
        Me.now_Total_Rec = objMysql.query_mysql(query_str, "one", MsgBoxResult.No)
        ' 45 rows give 2.25 and round up to 3 pages; 40 rows give exactly 2; 0 rows give 0, which
        ' is forced to 1 so the label reads 1 / 1.
        total_pages = now_Total_Rec / now_Page_Rec
        If total_pages > Int(total_pages) Then
            Me.now_Total_Page = Int(total_pages) + 1
        Else
            Me.now_Total_Page = total_pages
            If Me.now_Total_Page = 0 Then
                Me.now_Total_Page = 1
            End If
        End If
        ' Any page outside 2 to the page count loads page 1, so asking for page 4 of 3 shows page
        ' 1; page 3 starts at row (3 − 1) × 20 = 40.
        If Int(page) > 1 And page <= Me.now_Total_Page Then
            NowPage = Int(page)
            now_Start = (NowPage - 1) * now_Page_Rec
        Else
            NowPage = 1
            now_Start = 0
        End If
        now_Page = NowPage
        Me.Label_page.Text = _LANGDATA.Item("PAGE1") & ": " & NowPage & " / " & Me.now_Total_Page
        ' Ordering by gs_sn keeps page boundaries stable between calls.
        query_str = "SELECT * FROM " & now_tab & tmp_where & " ORDER BY gs_sn " & " LIMIT " & now_Start & "," & now_Page_Rec
        Me.now_Adapter = objMysql.query_mysql(query_str, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(mydata, now_tab)
        Me.DataGridView_goods.DataSource = mydata.Tables(now_tab)
        ' With no matching rows, the edit button is hidden.
        If now_Total_Rec = 0 Then
            Me.Button_mdi.Visible = False
        Else
            Me.Button_mdi.Visible = True
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' mdi_mode holds "add" while the dialog runs.
        Me.mdi_mode = "add"
        ' A fresh dialog instance is used and disposed once it closes.
        Dim winObj As New Form_goods_mdi
        winObj.ShowDialog()
        winObj.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        Me.mdi_mode = "mdi"
        ' Uses the form's default instance rather than a new one, and does not dispose it.
        Form_goods_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Keeps MySubWhere so the category filter survives paging.
        update_list(Tmy_ChgPage("-", Me.now_Page), Me.MySubWhere)
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", Me.now_Page), Me.MySubWhere)
    End Sub

End Class
