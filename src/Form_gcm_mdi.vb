' Edits one row of the category table named by now_tab, opened over Form_goods_cat_main. On load
' it either copies the grid's current row and keeps its ca_sn, or proposes the next ca_idx and
' sets ca_sn to 0. Save uses ca_sn to choose between INSERT and UPDATE, then makes the main form
' reload its list before closing. Delete asks for confirmation, removes the row by ca_sn, reloads
' the current page and closes.
Imports MySql.Data.MySqlClient

Public Class Form_gcm_mdi

    Public ca_sn
    ''' <summary>
    ''' These initializers copy the main form's values when this form is constructed, so the main
    ''' form must set now_tab and name_str before creating it.
    ''' </summary>
    Public now_tab = Form_goods_cat_main.now_tab
    Public name_str = Form_goods_cat_main.name_str

    Private Sub Form_gcm_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centers the form over GroupBox_gcm. For example, a box at X=20 and 600 wide with a
        ' 400-wide form gives 20+(600-400)/2=120.
        Dim P_left = Form_goods_cat_main.GroupBox_gcm.Location.X + (Form_goods_cat_main.GroupBox_gcm.Width - Me.Size.Width) / 2
        Dim P_top = Form_goods_cat_main.GroupBox_gcm.Location.Y + 112
        Me.Location = New Point(P_left, P_top)

        Dim row_index, row_data, max_idx, max_idx_tab

        If Form_goods_cat_main.mdi_mode = "mdi" Then

            ' Needs a selected grid row. Its index is used to read the matching row from the
            ' grid's data source.
            row_index = Form_goods_cat_main.DataGridView_gcm.CurrentRow.Index
            row_data = Form_goods_cat_main.DataGridView_gcm.DataSource.Rows(row_index)
            Me.ca_sn = row_data("ca_sn")

            TextBox_ca_idx.Text = row_data("ca_idx")
            TextBox_ca_name.Text = row_data("ca_name")

            Button_del.Visible = True

        Else '新增時

            max_idx_tab = "SELECT ca_idx FROM " & now_tab & " ORDER BY ca_idx DESC LIMIT 0 ,1 "
            ' Fetches the highest ca_idx. Val turns a non-numeric result into 0, so the suggestion
            ' becomes 1.
            max_idx = objMysql.query_mysql(max_idx_tab, "one", vbNo)

            TextBox_ca_idx.Text = Val(max_idx) + 1
            Button_del.Visible = False
            ' A ca_sn of 0 marks a new record, so Save builds an INSERT.
            Me.ca_sn = 0

        End If
        '語系用字定義

        GroupBox_gcm_mdi.Text = _LANGDATA("EDITWIN")
        Label1.Text = _LANGDATA("RANK0")
        Label3.Text = name_str
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click

        Dim strSQL, sqlstr_a As String, next_page As Integer, msg_str, err_str

        If Trim(TextBox_ca_idx.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("RANK0"))
            TextBox_ca_idx.Focus()
            Exit Sub
        End If

        If Trim(TextBox_ca_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & name_str)
            TextBox_ca_name.Focus()
            Exit Sub
        End If


        ' Both values are escaped before they go into the SQL, and MySQL's trim strips surrounding
        ' spaces.
        sqlstr_a = "ca_idx=trim('" & MySqlHelper.EscapeString(TextBox_ca_idx.Text) & "') "
        sqlstr_a += ",ca_name=trim('" & MySqlHelper.EscapeString(TextBox_ca_name.Text) & "') "


        '送出主檔
        If ca_sn = 0 Then
            strSQL = "INSERT INTO " & now_tab & " SET "
            strSQL += sqlstr_a
            ' New rows return the list to page 1, while updates stay on the page the user was
            ' viewing.
            next_page = 1
        Else
            strSQL = "UPDATE " & now_tab & " SET "
            strSQL += sqlstr_a
            strSQL += " WHERE ca_sn=trim('" & ca_sn & "')"
            next_page = Form_goods_cat_main.now_Page
        End If

        err_str = objMysql.query_mysql(strSQL, "", vbYes)
        ' A duplicate key is reported as "already exists". The form refreshes
        ' and closes only when this returns 0, so on any error it stays open for correction.
        msg_str = my_SQLHandling(err_str, MySqlErrorCode.DuplicateKeyEntry, name_str & _LANGDATA("HASEXISTED"))

        If msg_str = 0 Then

            Form_goods_cat_main.update_list(next_page)
            Me.Close()

        End If

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click

        Dim msg_str, ans

        msg_str = _LANGDATA("DELNOTRESTORE") & "," + vbNewLine + vbNewLine

        msg_str += _LANGDATA("CAT_MAIN") & _LANGDATA("DELMSG0") & vbNewLine & vbNewLine

        msg_str += _LANGDATA("DELSURE")
        ans = MsgBox(msg_str, vbYesNo)

        If ans = vbYes Then

            msg_str = "DELETE FROM " & now_tab & " WHERE ca_sn=trim('" & ca_sn & "')"

            ' The result is not checked, so the list refreshes and the form closes either way.
            objMysql.query_mysql(msg_str, "", vbNo)
            Form_goods_cat_main.update_list(Form_goods_cat_main.now_Page)
            Me.Close()

        End If

    End Sub
End Class
