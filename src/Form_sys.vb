''' <summary>
''' Settings child window inside main_win: on load it shows its labels from _LANGDATA, and on save
''' it writes the language choice, clears the cached lists, disposes the MySQL object and reruns
''' main_win's load.
''' </summary>
Public Class Form_sys

#Region "IS LOAD"
    Private Sub Form_sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.MdiParent = main_win

        Me.WindowState = FormWindowState.Maximized
        Me.GroupBox_sys.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right)
        ' Centres the box using the size at load time; for example, a width of 1000 and a box
        ' width of 400 give x = 300.
        GroupBox_sys.Location = New Point(CInt((Size.Width - GroupBox_sys.Width) / 2), CInt((Size.Height - GroupBox_sys.Height) / 2))

        ' Runs before the _LANGDATA lookups below.
        PelratecUtil.SetLang("get")
        Me.Text = _LANGDATA.Item("SYS_MENU")
        Me.GroupBox_sys.Text = _LANGDATA.Item("SYS_MENU")
        Me.Label3.Text = _LANGDATA.Item("CHOICELANGUAGE")
        Me.Button_sys_save.Text = _LANGDATA.Item("SAVE")
    End Sub
#End Region


#Region "Click"
    Private Sub Button_sys_save_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sys_save.Click
        PelratecUtil.SetLang("write")
        reset_system()
        ' Reloads the main window after its cached lists were cleared.
        main_win.main_Load("", e)
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Always returns an empty string.
    ''' </summary>
    Public Function reset_system() As Object
        _LANGDATA.Clear()
        Forms_info.Clear()
        Menu_info.Clear()
        Power_info.Clear()
        Pow_tmp.Clear()
        PostA2.Clear()
        PelratecUtil.SetLang("write")
        objMysql.Dispose_mysql()
        Return ""
    End Function
#End Region

End Class
