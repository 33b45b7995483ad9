Imports MySql.Data.MySqlClient

Public Class Form_goods_mdi
    Public gs_sn As Object 'row num
    ''' <summary>
    ''' now_tab is copied from Form_goods when this form is constructed, so a later change to
    ''' Form_goods.now_tab does not reach a form that is already open.
    ''' </summary>
    Public now_tab = Form_goods.now_tab
    Public CaSn As Object, C2Sn As Object
    Public lang_cm = _LANGDATA("CAT_MAIN"), lang_cs = _LANGDATA("CAT_SUB"), lang_id = _LANGDATA("ID"), lang_name = _LANGDATA("NAME1")
    Private Sub Form_goods_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NewX, NewY
        ' Centres the form horizontally over GroupBox_goods, 112 pixels below its top. For
        ' example, a box at X 10 that is 800 wide, with a form 400 wide, gives 10 + (800 - 400) /
        ' 2 = 210.
        NewX = Form_goods.GroupBox_goods.Location.X + (Form_goods.GroupBox_goods.Width - Me.Size.Width) / 2
        NewY = Form_goods.GroupBox_goods.Location.Y + 112
        Me.Location = New Point(NewX, NewY)
        '依據mdi_mode決定，變更的為哪種物件
        Dim ID As Object, parameters As Object
        If Form_goods.mdi_mode = "mdi" Then
            ' Reads the DataSource row at the same position as the grid's current row index.
            ID = Form_goods.DataGridView_goods.CurrentRow.Index
            parameters = Form_goods.DataGridView_goods.DataSource.Rows(ID)
            gs_sn = parameters("gs_sn")
            Me.TextBox_gs_id.Text = parameters("gs_id")
            Me.TextBox_gs_bcode.Text = parameters("gs_bcode")
            TextBox_gs_name.Text = parameters("gs_name")
            TextBox_gs_unit.Text = parameters("gs_unit")
            TextBox_gs_price0.Text = parameters("gs_price0")
            TextBox_gs_cost.Text = parameters("gs_cost")
            TextBox_gs_ps.Text = parameters("gs_ps")
            ' Only a gs_show of 1 selects the "yes" button; any other value selects "no".
            If parameters("gs_show") = 1 Then
                RadioButton_gs_show_1.Checked = True
            Else
                RadioButton_gs_show_0.Checked = True
            End If
            Button_del.Visible = True
            CaSn = parameters("ca_sn")
            C2Sn = parameters("c2_sn")

        Else '新增->預設要選的S
            Button_del.Visible = False
            RadioButton_gs_show_1.Checked = True
            ' A gs_sn of 0 marks add mode. Button1_save_Click tests it to choose INSERT instead of
            ' UPDATE.
            gs_sn = 0
            CaSn = Form_goods.CaSn
            C2Sn = Form_goods.C2Sn

        End If
        SetGcmSel(ComboBox_gcm, CaSn, "set")
        ' In add mode the sub-category list is not loaded here. ComboBox_gcm_TextChanged loads it
        ' once the main combo has text.
        If Form_goods.mdi_mode = "mdi" Then
            SetGcs(ComboBox_gcs, CaSn, C2Sn, "set")
        End If

        GroupBox_gcs_mdi.Text = _LANGDATA("EDITWIN")
        Label2.Text = lang_cm
        Label4.Text = lang_cs
        Label1.Text = lang_id
        Label3.Text = _LANGDATA("BARCODE")
        Label5.Text = lang_name
        Label6.Text = _LANGDATA("UNIT")
        Label7.Text = _LANGDATA("PRICE")
        Label8.Text = _LANGDATA("COST")
        RadioButton_gs_show_1.Text = _LANGDATA("YES")
        RadioButton_gs_show_0.Text = _LANGDATA("NOT")
        Label9.Text = _LANGDATA("SHOWYN")
        Label10.Text = _LANGDATA("PS")
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim msg, mymsg, sql_value As String
        msg = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        mymsg = _LANGDATA("GOODS") & _LANGDATA("DELMSG0") & vbCrLf
        mymsg = mymsg & vbCrLf
        msg = msg & mymsg
        msg = msg & _LANGDATA("DELSURE")
        Dim yn
        yn = MsgBox(msg, MsgBoxStyle.YesNo)
        If yn = vbYes Then
            ' The delete targets the row whose key was captured at load. In add mode that key is
            ' 0, and the delete button is hidden.
            sql_value = "DELETE FROM " & now_tab & " WHERE gs_sn=trim('" & gs_sn & "')"
            objMysql.query_mysql(sql_value, "", MsgBoxResult.No)
            ' Reloads the list on the current page with the current filter before this form
            ' closes.
            Form_goods.update_list(Form_goods.now_Page, Form_goods.MySubWhere)       '更新列表
            Me.Close()
        End If
    End Sub

    Private Sub ComboBox_gcm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_gcm.TextChanged
        Dim cm_sn As Object
        ' Empty text is ignored. Text that does not match a selected MyChkbItem prompts for the
        ' main category and leaves the sub-category list unchanged.
        If Me.ComboBox_gcm.Text <> "" Then
            Dim SelItem As MyChkbItem = Nothing
            If ComboBox_gcm.SelectedIndex >= 0 Then
                SelItem = TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem)
            End If
            If SelItem IsNot Nothing Then
                cm_sn = SelItem.value
            Else
                MsgBox(_LANGDATA("PLEASEINPUT") & lang_cm)
                Exit Sub
            End If

            ' Reloads the sub-categories for the newly chosen main key, passing the form's C2Sn
            ' along with it.
            SetGcs(ComboBox_gcs, cm_sn, C2Sn, "set")
        End If
    End Sub

    Private Sub TextBox_gs_cost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_cost.KeyPress
        ' num_KeyPress's result becomes e.Handled; True discards the keystroke, so this box only
        ' receives keys that num_KeyPress lets through.
        e.Handled = num_KeyPress(e, TextBox_gs_cost)
    End Sub

    Private Sub TextBox_gs_price0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_price0.KeyPress
        e.Handled = num_KeyPress(e, TextBox_gs_price0)
    End Sub

    Private Sub GroupBox_gcs_mdi_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_gcs_mdi.Enter

    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        Dim SelGcm As MyChkbItem = Nothing
        Dim SelGcs As MyChkbItem = Nothing
        ' The selected items are checked in this order: main category, then sub-category, then ID,
        ' then name. The first check that fails shows a prompt and exits without saving.
        If ComboBox_gcm.SelectedIndex >= 0 Then SelGcm = TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem)
        If ComboBox_gcs.SelectedIndex >= 0 Then SelGcs = TryCast(ComboBox_gcs.Items(ComboBox_gcs.SelectedIndex), MyChkbItem)
        Dim csn As Object, c2sn As Object
        Dim strSQL, sql As String, result As Object, mysql_msg
        Dim show_value
        Dim page_mode As Integer

        If SelGcm IsNot Nothing Then
            csn = SelGcm.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_cm)
            Exit Sub
        End If

        If SelGcs IsNot Nothing Then
            c2sn = SelGcs.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_cs)
            Exit Sub
        End If

        '上架與否
        If RadioButton_gs_show_1.Checked = True Then
            show_value = 1
        Else
            show_value = 0
        End If

        If Trim(Me.TextBox_gs_id.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_id)
            Me.TextBox_gs_id.Focus()
            Exit Sub
        End If

        If Trim(Me.TextBox_gs_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_name)
            Me.TextBox_gs_name.Focus()
            Exit Sub
        End If
        ' ca_sn goes in unquoted. Every other value is wrapped in trim('...'), and the typed text
        ' fields pass through MySqlHelper.EscapeString before quoting.
        sql = "ca_sn=" & csn & ""
        sql = sql & ",c2_sn=trim('" & c2sn & "') "                          '0=>可視為到底，不必入最底層
        sql = sql & ",gs_show=trim('" & show_value & "') "
        sql = sql & ",gs_id=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_id.Text) & "') "
        sql = sql & ",gs_name=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_name.Text) & "') "
        sql = sql & ",gs_bcode=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_bcode.Text) & "') "
        sql = sql & ",gs_cost=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_cost.Text) & "') "
        sql = sql & ",gs_price0=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_price0.Text) & "') "
        sql = sql & ",gs_unit=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_unit.Text) & "') "
        sql = sql & ",gs_ps=trim('" & MySqlHelper.EscapeString(Me.TextBox_gs_ps.Text) & "') "
        ' A new item reloads the list at page 1. An edit keeps the page that Form_goods is
        ' showing.
        If gs_sn = 0 Then
            strSQL = "INSERT INTO " & now_tab & " SET "
            strSQL = strSQL & sql
            page_mode = 1 '新增到第一頁
        Else
            strSQL = "UPDATE " & now_tab & " SET "
            strSQL = strSQL & sql
            strSQL = strSQL & " WHERE gs_sn=trim('" & gs_sn & "')"
            page_mode = Form_goods.now_Page   '當前頁面
        End If
        result = objMysql.query_mysql(strSQL, "", MsgBoxResult.Yes)
        ' A duplicate key is reported as an existing ID.
        mysql_msg = my_SQLHandling(result, MySqlErrorCode.DuplicateKeyEntry, lang_id & _LANGDATA("HASEXISTED"))

        ' Only a result of 0 refreshes the list and closes the form. On any other result the form
        ' stays open, so the user can correct the input, for example a duplicate ID, and save
        ' again.
        If mysql_msg = 0 Then
            Form_goods.update_list(page_mode, Form_goods.MySubWhere)    '更新列表
            Me.Close()
        End If
    End Sub
End Class
