' Edits one category-2 record in the table named by now_tab, opened from Form_goods_cat_main. On
' load it either copies the parent grid's current row (mdi_mode "mdi") and keeps its c2_sn, or
' sets c2_sn to 0 and proposes the next c2_idx. Save builds one SET clause shared by INSERT (c2_sn
' 0) and UPDATE (nonzero), then refreshes the parent list and closes only on success. Delete asks
' for confirmation, removes the row by c2_sn and refreshes the parent's current page.
Imports MySql.Data.MySqlClient

Public Class Form_gcs_mdi
    ''' <summary>
    ''' Key of the record being edited: 0 marks a new record. Set in Load and read by both save and
    ''' delete.
    ''' </summary>
    Public c2_sn 'goods_cat2 category-2   
    ''' <summary>
    ''' Field initializers run when the form is constructed, so this and name_str hold the parent's
    ''' values from that moment.
    ''' </summary>
    Public now_tab = Form_goods_cat_main.now_tab2
    Public name_str = Form_goods_cat_main.name_str
    Private Sub Form_gcs_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'dynamic -----------------------------------------------------------
        Dim Location_X = Form_goods_cat_main.GroupBox_gcs.Location.X + (Form_goods_cat_main.GroupBox_gcs.Width - Me.Size.Width) / 2
        Dim Location_Y = Form_goods_cat_main.GroupBox_gcs.Location.Y + 112
        Me.Location = New Point(Location_X, Location_Y)
        '----------------------------------------------------------- ------------


        If Form_goods_cat_main.mdi_mode = "mdi" Then
            ' The grid index is used directly on the DataSource rows, so the grid's row order must
            ' match the source order.
            Dim sel_row = Form_goods_cat_main.DataGridView_gcs.CurrentRow.Index
            Dim row = Form_goods_cat_main.DataGridView_gcs.DataSource.Rows(sel_row)
            c2_sn = row("c2_sn")
            TextBox_c2_idx.Text = row("c2_idx")
            TextBox_c2_name.Text = row("c2_name")
            Button_del.Visible = True
        Else
            ' Takes the highest c2_idx within the current main category.
            Dim sql = "SELECT c2_idx FROM " & now_tab & " WHERE ca_sn=" & Form_goods_cat_main.NOW_ca_sn & " ORDER BY c2_idx DESC LIMIT 0 ,1 "
            Dim row = objMysql.query_mysql(sql, "one", vbNo) 'loading..mysql ro
            '----------------------------------------------------------------
            TextBox_c2_idx.Text = Val(row) + 1
            Button_del.Visible = False
            c2_sn = 0
        End If
        SetGcmSel(ComboBox_gcm, Form_goods_cat_main.NOW_ca_sn, "set") 'loading_comboxlist
        '----------------------------------------------------------------
        '-------lang-------------------
        GroupBox_gcs_mdi.Text = _LANGDATA("EDITWIN")
        Label1.Text = _LANGDATA("RANK0")
        Label2.Text = _LANGDATA("CAT_MAIN")
        Label3.Text = name_str
        '-------lang-------------------
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        Dim my_chk_item As MyChkbItem = Nothing
        ' SelectedIndex is -1 when nothing is chosen. TryCast gives Nothing for a non-MyChkbItem
        ' item, and either case leads to the prompt.
        If ComboBox_gcm.SelectedIndex >= 0 Then
            my_chk_item = TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem)
        End If

        Dim ca_sn
        If Not my_chk_item Is Nothing Then
            ca_sn = my_chk_item.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("CAT_MAIN"))
            Exit Sub
        End If

        If Trim(TextBox_c2_idx.Text) = "" Then
            MsgBox("請務必須入順序")
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("RANK0"))
            TextBox_c2_idx.Focus()
            Exit Sub
        End If

        If Trim(TextBox_c2_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & name_str)
            TextBox_c2_name.Focus()
            Exit Sub
        End If

        Dim set_str As String
        ' ca_sn is placed unquoted. The text boxes are escaped and also trimmed by MySQL's trim.
        set_str = "ca_sn=" & ca_sn & ""
        set_str = set_str & ",c2_idx=trim('" & MySqlHelper.EscapeString(TextBox_c2_idx.Text) & "') "
        set_str = set_str & ",c2_name=trim('" & MySqlHelper.EscapeString(TextBox_c2_name.Text) & "') "

        Dim strSQL As String
        Dim go_page As Integer

        ' A new record goes back to page 1 after saving, while an edit stays on the parent's
        ' current page now_Page2.
        If c2_sn = 0 Then
            strSQL = "INSERT INTO " & now_tab & " SET "
            strSQL = strSQL & set_str
            go_page = 1
        Else
            strSQL = "UPDATE " & now_tab & " SET "
            strSQL = strSQL & set_str
            strSQL = strSQL & " WHERE c2_sn=trim('" & c2_sn & "')"
            go_page = Form_goods_cat_main.now_Page2
        End If
        '//-----------------------------
        Dim result, alert_str

        result = objMysql.query_mysql(strSQL, "", vbYes) ' SAVE_MODE
        ' A duplicate key is shown as "name already exists". The window closes
        ' and the list refreshes only when this returns 0, so on failure the user can correct the
        ' input.
        alert_str = my_SQLHandling(result, MySqlErrorCode.DuplicateKeyEntry, name_str & _LANGDATA("HASEXISTED"))

        If alert_str = 0 Then
            Form_goods_cat_main.update_gcs_list(go_page)
            Me.Close()
        End If
        '-----------------------------------------------------

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim del_msg
        del_msg = _LANGDATA("DELNOTRESTORE") & "," & vbNewLine & vbNewLine
        del_msg = del_msg & (_LANGDATA("CAT_SUB") & _LANGDATA("DELMSG0") & vbNewLine & vbNewLine)
        del_msg = del_msg & (_LANGDATA("DELSURE"))
        ' Only a Yes answer deletes anything.
        Dim del_ck = MsgBox(del_msg, MsgBoxStyle.YesNo)
        If del_ck = vbYes Then
            Dim strSQL As String
            strSQL = "DELETE FROM " & now_tab & " WHERE c2_sn=trim('" & c2_sn & "')"

            ' The result is not checked, so the list refreshes and the window closes even if the
            ' delete fails.
            objMysql.query_mysql(strSQL, "", vbNo)
            Form_goods_cat_main.update_gcs_list(Form_goods_cat_main.now_Page2)
            Me.Close()
        End If
    End Sub

 
End Class
