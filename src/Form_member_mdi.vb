Imports MySql.Data.MySqlClient

''' <summary>
''' Edit dialog for one account of Form_member's grid. It reads Form_member.mdi_mode to choose
''' between editing the grid's current row and creating a new account. The shared Pow_tmp map links
''' the permission checkboxes, upd_power and the save step.
''' </summary>
Public Class Form_member_mdi

    ''' <summary>
    ''' ur_sn is the key of the row being edited, and 0 marks a new account. ur_pwd keeps the
    ''' password string exactly as loaded from the row, so that save can tell whether the box was
    ''' changed.
    ''' </summary>
    Public ur_sn, ur_pwd
    ''' <summary>
    ''' Table name taken from Form_member when this form instance is created; the INSERT, UPDATE and
    ''' DELETE statements all use it.
    ''' </summary>
    Public now_tab = Form_member.now_tab

    Private Sub Form_member_mdi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xAxis, yAxis
        With Form_member
            ' Centres the dialog over Form_member's group box. For example, a box at X=10 and 600
            ' wide with a 400-wide dialog gives 10 + (600-400)/2 = 110. The Y position gets a
            ' further 62 pixels.
            xAxis = (.GroupBox_member.Location.X + (.GroupBox_member.Width - Me.Size.Width) / 2)
            yAxis = (.GroupBox_member.Location.Y + (.GroupBox_member.Height - Me.Size.Height) / 2) + 62
            Me.Location = New Point(xAxis, yAxis)

        End With
        TextBox_ur_pwd.PasswordChar = "*"
        GroupBox1.Text = _LANGDATA("EDITWIN")
        CheckBox_quit.Text = _LANGDATA("ACCOUNTID") + _LANGDATA("NON-USE")
        Label1.Text = _LANGDATA("ACCOUNTID")
        Label2.Text = _LANGDATA("NAME0")
        Label3.Text = _LANGDATA("PWD")
        Label4.Text = _LANGDATA("POWER")

        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")

        Dim cnt_menu = 1
        ' Labels CheckBox1, CheckBox2 and so on in the order Menu_info enumerates, so a control
        ' with the matching name must exist for each entry.
        For Each mkey In Menu_info
            Dim tmp = GroupBox1.Controls.Item("CheckBox" & cnt_menu)
            tmp.text = mkey.value.text
            cnt_menu += 1
        Next

        ' In "mdi" mode the grid's current row index is used to look up the row in the grid's data
        ' source.
        If Form_member.mdi_mode = "mdi" Then
            Dim row_idx = Form_member.DataGridView_member.CurrentRow.Index
            Dim datarow = Form_member.DataGridView_member.DataSource.Rows(row_idx)

            ur_sn = datarow("ur_sn")
            TextBox_ur_id.Text = datarow("ur_id")

            If TextBox_ur_id.Text = "demo" Then
                MsgBox(_LANGDATA("DEFAULTDATA0MSG"))
                Me.Close()
            End If
            TextBox_ur_name.Text = datarow("ur_name")

            ur_pwd = datarow("ur_pwd")
            TextBox_ur_pwd.Text = ur_pwd

            ' A ur_quit of 1 ticks the non-use box, and any other value clears it.
            If datarow("ur_quit") = 1 Then
                CheckBox_quit.Checked = True
            Else
                CheckBox_quit.Checked = False
            End If
            Button_del.Visible = True

            ' ur_power is a comma list such as "sys,pos". upd_power ticks the matching boxes and
            ' sets Pow_tmp from it.
            Dim pow_ary() As String = Split(datarow("ur_power"), ",", , CompareMethod.Binary)
            upd_power(pow_ary)
        Else
            ' Otherwise this is a new account. ur_sn = 0 sends save down the INSERT path, and
            ' there is nothing to delete.
            Button_del.Visible = False
            ur_sn = 0


        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        ' Checks id, name and password in that order after trimming. The first blank field gets a
        ' message and focus, and nothing is written.
        If Trim(TextBox_ur_id.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("ACCOUNTID"))
            TextBox_ur_id.Focus()
        ElseIf Trim(TextBox_ur_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("NAME0"))
            TextBox_ur_name.Focus()
        ElseIf Trim(TextBox_ur_pwd.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("PWD"))
            TextBox_ur_pwd.Focus()
        Else
            Dim strset As String = ""
            strset += "ur_id=trim('" & MySqlHelper.EscapeString(TextBox_ur_id.Text) & "') ,"
            strset += "ur_name=trim('" & MySqlHelper.EscapeString(TextBox_ur_name.Text) & "'), "
            ' a password typed here is stored hashed; the one read from the row is kept as it is
            Dim pwd_str = TextBox_ur_pwd.Text
            ' For a new account ur_pwd is never set and compares as empty. The password box was
            ' already checked non-blank, so a new account's password always goes through HashPwd.
            If pwd_str <> ur_pwd Then pwd_str = PelratecUtil.HashPwd(pwd_str)
            strset += "ur_pwd=trim('" & MySqlHelper.EscapeString(pwd_str) & "') "
            Dim cnt_pow = 1
            Dim str_pow = ""
            ' Joins the keys whose Pow_tmp value is True, in enumeration order; cnt_pow only
            ' separates the first key from the rest. For example, sys=True, memb=False, pos=True
            ' gives "sys,pos", and no ticks give an empty string.
            For Each mkey In Pow_tmp
                If mkey.Value = True Then
                    If cnt_pow = 1 Then
                        str_pow = mkey.key
                    Else
                        str_pow &= "," & mkey.key
                    End If
                    cnt_pow += 1
                End If
            Next
            strset &= ",ur_power =trim('" & str_pow & "') "
            Dim quit_value
            If CheckBox_quit.Checked Then
                quit_value = 1
            Else
                quit_value = 0
            End If
            strset &= ",ur_quit =" & quit_value & " "

            Dim strSQL As String
            Dim go_page As Integer
            ' A new account reloads list page 1, while an edit reloads the page currently shown.
            If ur_sn = 0 Then
                strSQL = "INSERT INTO " & now_tab & " SET "
                strSQL &= strset
                go_page = 1
            Else
                strSQL = "UPDATE " & now_tab & " SET "
                strSQL &= strset
                strSQL &= " WHERE ur_sn=trim('" & ur_sn & "')"
                go_page = Form_member.now_Page
            End If


            Dim result = objMysql.query_mysql(strSQL, "", MsgBoxResult.Yes)
            Dim err_code
            '-----------------------------------------
            err_code = my_SQLHandling(result, MySqlErrorCode.DuplicateKeyEntry, _LANGDATA("ACCOUNTID") + _LANGDATA("HASEXISTED"))

            If err_code = 0 Then
                Form_member.update_list(go_page)
                Me.Close()
            End If

        End If

    End Sub


    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim show_msg
        show_msg = _LANGDATA("DELNOTRESTORE") + "," & vbCrLf & vbCrLf
        show_msg &= _LANGDATA("ACCOUNTID") + _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        show_msg &= _LANGDATA("DELSURE")
        Dim ans = MsgBox(show_msg, MsgBoxStyle.YesNo)
        ' Runs only on Yes. The list is then reloaded at the current page and the dialog closes,
        ' whatever the query returned.
        If ans = MsgBoxResult.Yes Then
            Dim strDEL As String = "DELETE FROM " & now_tab & " WHERE ur_sn=trim('" & ur_sn & "')"
            objMysql.query_mysql(strDEL, "", MsgBoxResult.No)
            Form_member.update_list(Form_member.now_Page)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Each checkbox handler mirrors its state into Pow_tmp under a fixed key, which save reads.
    ''' These keys are hard-coded, so CheckBox n must stand for the nth Menu_info entry. Setting
    ''' Checked inside upd_power also fires these handlers.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Pow_tmp("sys") = True
        Else
            Pow_tmp("sys") = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Pow_tmp("memb") = True
        Else
            Pow_tmp("memb") = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Pow_tmp("cust") = True
        Else
            Pow_tmp("cust") = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Pow_tmp("goods") = True
        Else
            Pow_tmp("goods") = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Pow_tmp("pos") = True
        Else
            Pow_tmp("pos") = False
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            Pow_tmp("allreport") = True
        Else
            Pow_tmp("allreport") = False
        End If
    End Sub

    ''' <summary>
    ''' For the nth Menu_info entry, ticks CheckBox n and sets Pow_tmp when the entry's key appears
    ''' in PwrAry. Filter matches substrings and ignores case, so an element counts if it contains
    ''' the key. The function returns an empty string.
    ''' </summary>
    Public Function upd_power(ByVal PwrAry) As Object
        Dim cnt_menu = 1
        For Each mkey In Menu_info
            Dim tmp As CheckBox = GroupBox1.Controls.Item("CheckBox" & cnt_menu)
            If Filter(PwrAry, mkey.key, True, CompareMethod.Text).Length > 0 Then
                tmp.Checked = True
                Pow_tmp(mkey.key) = True
            Else
                tmp.Checked = False
                Pow_tmp(mkey.key) = False
            End If
            cnt_menu += 1
        Next
        upd_power = ""
    End Function

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
