Imports MySql.Data.MySqlClient

''' <summary>
''' Adds, edits or deletes one customer. Load reads Form_cust.mdi_mode: "mdi" fills the fields from
''' the grid's current row, and any other value starts empty. Save checks both fields, then runs a
''' parameterised INSERT or UPDATE. On success it refreshes Form_cust's list and closes; on a
''' duplicate number it stays open.
''' </summary>
Public Class Form_cust_mdi

    ''' <summary>
    ''' A value of 0 marks a new customer and selects INSERT. Otherwise it is the key used by UPDATE
    ''' and DELETE.
    ''' </summary>
    Public ct_sn
    Public now_tab = Form_cust.now_tab

    Private Sub Form_cust_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The dialog is centred across the customer group box, 112 pixels below its top. For
        ' example, a box at x 10 and 800 wide with a 400-wide form gives x 210.
        Dim P_left = Form_cust.GroupBox_cust.Location.X + (Form_cust.GroupBox_cust.Width - Me.Size.Width) / 2
        Dim P_top = Form_cust.GroupBox_cust.Location.Y + 112
        Me.Location = New Point(P_left, P_top)

        Dim row_index, row_data

        If Form_cust.mdi_mode = "mdi" Then
            ' The grid's current row index picks the matching row of the bound DataTable.
            row_index = Form_cust.DataGridView_cust.CurrentRow.Index
            row_data = Form_cust.DataGridView_cust.DataSource.Rows(row_index)
            Me.ct_sn = row_data("ct_sn")
            TextBox_ct_no.Text = row_data("ct_no")
            TextBox_ct_name.Text = row_data("ct_name")
            Button_del.Visible = True
        Else
            Me.ct_sn = 0
            TextBox_ct_no.Text = ""
            TextBox_ct_name.Text = ""
            Button_del.Visible = False
        End If

        GroupBox_cust_mdi.Text = _LANGDATA("EDITWIN")
        Label1.Text = Form_cust.no_str
        Label3.Text = Form_cust.name_str
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click

        Dim sql As String, next_page As Integer, err_str
        Dim p As New Dictionary(Of String, Object)

        ' The number is checked before the name. The first empty field gets the focus.
        If Trim(TextBox_ct_no.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & Form_cust.no_str)
            TextBox_ct_no.Focus()
            Exit Sub
        End If

        If Trim(TextBox_ct_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & Form_cust.name_str)
            TextBox_ct_name.Focus()
            Exit Sub
        End If

        p("@ct_no") = Trim(TextBox_ct_no.Text)
        p("@ct_name") = Trim(TextBox_ct_name.Text)

        ' A new customer sends the list back to page 1; an edit keeps the current page.
        If ct_sn = 0 Then
            sql = "INSERT INTO " & now_tab & " SET ct_no=@ct_no, ct_name=@ct_name"
            next_page = 1
        Else
            sql = "UPDATE " & now_tab & " SET ct_no=@ct_no, ct_name=@ct_name WHERE ct_sn=@ct_sn"
            p("@ct_sn") = ct_sn
            next_page = Form_cust.now_Page
        End If

        ' The returned error text goes to my_SQLHandling, which maps a duplicate-key error to the
        ' "already exists" message.
        err_str = objMysql.query_mysql(sql, "", MsgBoxResult.Yes, p)

        ' Only a result of 0 refreshes the list and closes. Any other result leaves the dialog
        ' open for correction.
        If my_SQLHandling(err_str, MySqlErrorCode.DuplicateKeyEntry, Form_cust.no_str & _LANGDATA("HASEXISTED")) = 0 Then
            Form_cust.update_list(next_page)
            Me.Close()
        End If

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click

        Dim msg_str
        Dim p As New Dictionary(Of String, Object)

        msg_str = _LANGDATA("DELNOTRESTORE") & "," & vbNewLine & vbNewLine
        msg_str &= _LANGDATA("CUST") & _LANGDATA("DELMSG0") & vbNewLine & vbNewLine
        msg_str &= _LANGDATA("DELSURE")

        ' The row is deleted only after the user answers Yes.
        If MsgBox(msg_str, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            p("@ct_sn") = ct_sn
            objMysql.query_mysql("DELETE FROM " & now_tab & " WHERE ct_sn=@ct_sn", "", MsgBoxResult.No, p)
            ' If the current page no longer exists, update_list falls back to page 1. For example,
            ' deleting the only row on page 3 of 41 leaves 40 rows in 2 pages.
            Form_cust.update_list(Form_cust.now_Page)
            Me.Close()
        End If

    End Sub
End Class
