''' <summary>
''' Serves as the MDI parent window. On load it maximizes itself, may show a config dialog, and
''' opens the database connection. It then seeds default config and customer values and registers
''' each top menu key with its menu item in Menu_info, and all but "allreport" with a form in
''' Forms_info. Every key in Menu_info starts with power False in Power_info and Pow_tmp, and
''' upd_menu either applies that power to the menu items or clears it. Menu clicks go through
''' OpenMyChildren, which keeps one maximized child and closes the rest; the login form is opened at
''' the end of load and again on logout.
''' </summary>
Public Class main_win

    Private Sub main_win_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub main_win_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub

    Public Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定位置
        Me.Left = 0
        Me.Top = 0
        Me.WindowState = FormWindowState.Maximized
        Dim i_argv = Environment.GetCommandLineArgs 'args=所有參數
        ' These three values from my_cod64V3 are used here only as arguments to Tdebug_show.
        Dim ProgName = PelratecUtil.my_cod64V3("pos_vez_demo", "")
        Dim AppName = PelratecUtil.my_cod64V3("belrefen", "")
        Dim AppAuth = PelratecUtil.my_cod64V3("sopzev", "")
        Dim col_key, MainMenu_key
        Tdebug_show(ProgName, AppName, AppAuth)
        PelratecUtil.SetLang("init")                                                                                                           '設定語系
        ' GetCommandLineArgs puts the program path at index 0, so UBound > 0 means at least one
        ' real argument exists. The config dialog opens only when the first argument is exactly
        ' "/config", and the menu is disabled before it opens.
        If UBound(i_argv) > 0 AndAlso i_argv(1) = "/config" Then
            upd_menu(0)
            Form_config.ShowDialog()
        End If
        ' ShowDialog blocks, so the connection is opened only after any config dialog has closed.
        objMysql.conn_mysql(0)

        PelratecUtil.SetPostArea()
        ' Passing Nothing makes CloseMyChildren close every MDI child, because no name comparison
        ' is made.
        CloseMyChildren(Nothing)   'close 所有子視窗
        _MyConfig = New _PelratecConfig
        _MyConfig.TmpTo_config("LogMode", 0)                                                                                     '預定為登入記錄欄位為0
        _MyConfig.TmpTo_config("Form_EnKb", 0)                                                    '預定為不自動開啟鍵盤
        _MyConfig.TmpTo_config("DataFromat", "yyyy/MM/dd")
        ' Serial -1 is paired with the localized default-customer label.
        _MyDefault("ct_sn") = -1
        _MyDefault("ct_name") = _LANGDATA("DEFAULTCUST")
        '----
        MainMenu_key = "sys"
        Forms_info.Add(MainMenu_key, Form_sys)
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_sys)
        Me.ToolStripMenuItem_sys.Text = _LANGDATA("SYS_MENU")
        '----
        MainMenu_key = "memb"
        Forms_info.Add(MainMenu_key, Form_member)
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_member)
        Me.ToolStripMenuItem_member.Text = _LANGDATA("MEMB_MENU")             '選單文字
        '----
        MainMenu_key = "cust"
        Forms_info.Add(MainMenu_key, Form_cust)
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_cust)
        Me.ToolStripMenuItem_cust.Text = _LANGDATA("CUST_MENU")             '選單文字
        '----
        MainMenu_key = "goods"
        Forms_info.Add(MainMenu_key, Form_goods)
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_goods)
        Me.ToolStripMenuItem_goods.Text = _LANGDATA("GOODS_MENU")   '選單文字
        Me.類別管理ToolStripMenuItem.Text = _LANGDATA("GOODS_CAT_MENU")   '選單文字
        Me.商品管理ToolStripMenuItem.Text = _LANGDATA("GOODS_MENU")   '選單文字
        '----
        MainMenu_key = "pos"
        Forms_info.Add(MainMenu_key, Form_pos)
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_POS)
        Me.ToolStripMenuItem_POS.Text = _LANGDATA("POS_MENU")               '選單文字

        '----
        MainMenu_key = "allreport"
        ' "allreport" gets a menu entry but no Forms_info form; its power is still tracked,
        ' because the loop below walks Menu_info.
        Menu_info.Add(MainMenu_key, Me.ToolStripMenuItem_ALLREPORT)
        Me.ToolStripMenuItem_ALLREPORT.Text = _LANGDATA("ALLREPORT")               '選單文字
        Me.ToolStripMenuItem_SELLREPORT.Text = _LANGDATA("SELLREPORT")               '選單文字

        '顯示所有選項為不可用
        For Each col_key In Menu_info
            Power_info.Add(col_key.key, False)
            Pow_tmp.Add(col_key.key, False)
        Next

        _MEMBER_INFO.Clear()
        ' SN -1 means no member is logged in; upd_menu enables logout only when SN is greater than
        ' 0.
        _MEMBER_INFO.Add("SN", -1)
        _MEMBER_INFO.Add("NAME", _LANGDATA("UNKNOWN"))
        '----
        ToolStripMenuItem_readme.Text = _LANGDATA("ABOUT")                                   '說明
        Me.ToolStripMenuItem_about.Text = _LANGDATA("ABOUTPROG")
        upd_menu(0)
        Form_login.MdiParent = Me   '先設定母視窗: Mono 在 Load 中才設定時會重建視窗
        Form_login.WindowState = FormWindowState.Maximized   'Mono: 同 OpenMyChildren, Show 前最大化
        Form_login.Show()                        '登入視窗
        Form_login.Focus()
        SetGcmSel("", "", "init")
    End Sub
    '更新menu強至0 為無防
    Public Function upd_menu(ByVal mode)
        ' Mode 1 copies each key's Power_info value into its item's Enabled. Any other mode, such
        ' as the 0 used at load and logout, disables every item and also resets its power to
        ' False, so a later mode-1 call keeps the items off until power is granted again.
        For Each col As Object In Menu_info
            If mode = 1 Then
                col.Value.Enabled = Power_info(col.key)
            Else
                col.Value.Enabled = False           '強制disable
                Power_info(col.key) = False
            End If
        Next
        ' With mode 1 and SN 5, the item reads "[" + member name + "]" + the logout text and is
        ' enabled. With mode 0, or with SN -1, it shows the plain text and is disabled.
        If mode <> 0 AndAlso _MEMBER_INFO("SN") > 0 Then
            Me.ToolStripMenuItem_logout.Text = "[" & _MEMBER_INFO("NAME") & "]" & _LANGDATA("LOGOUT")
            Me.ToolStripMenuItem_logout.Enabled = True
        Else
            Me.ToolStripMenuItem_logout.Text = _LANGDATA("LOGOUT")
            Me.ToolStripMenuItem_logout.Enabled = False
        End If
        Return ""
    End Function

    Private Sub ToolStripMenuItem_sys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_sys.Click
        OpenMyChildren(Form_sys)
    End Sub

    Private Sub ToolStripMenuItem_member_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_member.Click
        OpenMyChildren(Form_member)
    End Sub

    Private Sub ToolStripMenuItem_cust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_cust.Click
        OpenMyChildren(Form_cust)
    End Sub

    Private Sub 類別管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 類別管理ToolStripMenuItem.Click
        OpenMyChildren(Form_goods_cat_main)
    End Sub

    Private Sub 商品管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 商品管理ToolStripMenuItem.Click
        OpenMyChildren(Form_goods)

    End Sub

    Private Sub ToolStripMenuItem_POS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_POS.Click
        ' POS runs as a new modal instance, not as an MDI child; all children are closed first,
        ' and the instance is disposed once the dialog returns.
        CloseMyChildren(Nothing)   'close 所有子視窗
        Dim FormTmp As New Form_pos
        FormTmp.ShowDialog()
        FormTmp.Dispose()

    End Sub

    Private Sub ToolStripMenuItem_logout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_logout.Click
        ' The menu is disabled and its power cleared before login is shown, so no item stays
        ' usable while the login form is up.
        upd_menu(0)
        _MyConfig.TmpTo_config("LogMode", 0)                                                                                     '預定為登入記錄欄位為0
        OpenMyChildren(Form_login)
        '登入 
    End Sub

    Private Sub ToolStripMenuItem_SELLREPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SELLREPORT.Click
        OpenMyChildren(Form_SELLREPORT)
    End Sub

    '---後端副程式
    Private Function OpenMyChildren(ByVal FromObj)
        ' The target is shown first and the others are closed afterwards; matching is by Name, so
        ' any other child with the same Name also stays open.
        FromObj.MdiParent = Me
        FromObj.WindowState = FormWindowState.Maximized   'Mono: 子視窗在 Load 中才最大化時, Load 時仍是設計尺寸
        FromObj.Show()
        FromObj.Focus()
        CloseMyChildren(FromObj)    'close 其他子視窗
        Return ""
    End Function
    ''' <summary>
    ''' Returns "" in all cases, and callers ignore the result.
    ''' </summary>
    Private Function CloseMyChildren(ByVal FromObj)
        Dim tmp_forms
        ' MdiChildren returns an array, so closing forms inside the loop does not alter the
        ' sequence being walked.
        For Each tmp_forms In Me.MdiChildren         'close 其他子視窗
            If FromObj Is Nothing OrElse Not tmp_forms.name = FromObj.name Then
                tmp_forms.close()
            End If
        Next
        Return ""
    End Function

    Private Sub ToolStripMenuItem_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_about.Click
        AboutBox1.ShowDialog()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form is shown modelessly without setting MdiParent, unlike the report menu item,
        ' which opens it through OpenMyChildren.
        Form_SELLREPORT.Show()
    End Sub
End Class
