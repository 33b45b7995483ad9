''' <summary>
''' Shows a login form that checks an account ID and password against the pos_user table. On success
''' it sets the shared menu permissions and the current member's details, then refreshes the main
''' window's menu. The Load handler chooses an embedded or centered layout from the LogMode setting
''' and fills the captions from _LANGDATA. Button1 validates, verifies and closes with Tag set to 1,
''' while Button2 closes with Tag left at 0.
''' </summary>
Public Class Form_login
    Public LogMode

    Private Sub Form_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tag = 0
        LogMode = _MyConfig.get_config("LogMode", "")
        ' LogMode 0 embeds the form borderless and maximized inside main_win; any other value
        ' centers it over Form_pos.
        If LogMode = 0 Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.MdiParent = main_win
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.Location = New Point(((Form_pos.Size.Width - Me.Width) / 2), ((Form_pos.Size.Height - Me.Height) / 2))
        End If
        Label1.Text = _LANGDATA("ACCOUNTID")
        Label2.Text = _LANGDATA("PWD")
        GroupBox_login.Text = _LANGDATA("MEMB_MENU")
        Button1.Text = _LANGDATA("LOGIN")
        Button2.Text = _LANGDATA("GIVE_UP")

        Me.GroupBox_login.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.GroupBox_login.Location = New Point((Me.Size.Width - Me.GroupBox_login.Width) / 2, ((Me.Size.Height - Me.GroupBox_login.Height) / 2))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim result, power_str, where_cmd, sql_cmd, data
        Dim db_link As String
        Dim power_list() As String
        Dim mkey
        Dim MEMBER_NAME, MEMBER_SN
        If Trim(TextBox_lid.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("ACCOUNTID"))
            TextBox_lid.Focus()
            Exit Sub
        End If

        If Trim(TextBox_lpwd.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("PWD"))
            TextBox_lpwd.Focus()
            Exit Sub
        End If
        where_cmd = ""
        sql_cmd = ""
        db_link = "pos_user"
        power_str = ""
        MEMBER_NAME = ""
        MEMBER_SN = ""
        ' The typed ID is escaped before being spliced into the query, and MySQL's trim drops any
        ' surrounding spaces.
        where_cmd = " WHERE ur_id=trim('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(TextBox_lid.Text) & "') "
        sql_cmd = "SELECT * FROM " & db_link & where_cmd
        result = objMysql.query_mysql(sql_cmd, "all", MsgBoxResult.No)

        ' An unknown ID and a wrong password get the same message, and only the first matching row
        ' is checked.
        If result.count < 1 OrElse Not PelratecUtil.ChkPwd(TextBox_lpwd.Text, result(0)("ur_pwd")) Then
            MsgBox(_LANGDATA("FORM_LOGIN_MSG_1"))
            Exit Sub
        Else
            ' a password still stored as typed is stored hashed from now on
            If result(0)("ur_pwd") = Trim(TextBox_lpwd.Text) Then objMysql.query_mysql("UPDATE pos_user SET ur_pwd=@pwd WHERE ur_sn=@sn", "", MsgBoxResult.No, New Dictionary(Of String, Object) From {{"@pwd", PelratecUtil.HashPwd(TextBox_lpwd.Text)}, {"@sn", result(0)("ur_sn")}})
            power_str = Trim(result(0)("ur_power"))
            MEMBER_NAME = Trim(result(0)("ur_name"))
            MEMBER_SN = Trim(result(0)("ur_sn"))

            ' An account with an empty ur_power or a ur_quit of 1 is refused even when the
            ' password is correct.
            If power_str = "" Then
                MsgBox(_LANGDATA("FORM_LOGIN_MSG_2"))
                Exit Sub
            End If
            If result(0)("ur_quit") = 1 Then
                MsgBox(_LANGDATA("FORM_LOGIN_MSG_3"))
                Exit Sub
            End If
        End If
        power_list = Split(power_str, ",")
        For Each mkey In Menu_info
            ' Filter matches substrings case-insensitively, so a power entry "ab12" also grants a
            ' menu key "AB".
            data = Filter(power_list, mkey.key, True, CompareMethod.Text)
            If data.Length > 0 Then
                Power_info.Item(mkey.key) = True
            Else
                Power_info.Item(mkey.key) = False
            End If

        Next
        ' Clearing first keeps Add from failing on the duplicate keys a previous login left
        ' behind.
        _MEMBER_INFO.Clear()
        _MEMBER_INFO.Add("SN", MEMBER_SN)
        _MEMBER_INFO.Add("NAME", MEMBER_NAME)
        main_win.upd_menu(1)
        If LogMode = 0 Then
            Me.Hide()
        End If

        ' The fields are emptied so a hidden and reused form shows no earlier credentials.
        TextBox_lid.Text = ""
        TextBox_lpwd.Text = ""
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
