''' <summary>
''' On-screen keyboard dialog: Load centres it, clears Tag and points MainInputVar at TextBox_input
''' so key input lands there, while Activated keeps focus on that box.
''' </summary>
Public Class Form_EnKb

    ''' <summary>
    ''' 共用輸入變數. 此欄位內容接下時, 會指到外部輸入變數, 藉此, 將輸入狀況回寫至
    ''' Form TextBox 控件中
    ''' </summary>
    Public MainInputVar

    Private Sub Form_EnKb_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Focus()

        Me.TextBox_input.Focus()

    End Sub

    ''' <summary>
    ''' Function : Form Load
    ''' </summary>
    Private Sub Form_EnKb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)

        Me.Tag = ""

        'Set Main Input
        MainInputVar = TextBox_input

        '取得設定檔內記錄的"按鈕樣式"
        Dim info
        info = _MyConfig.get_config("Form_EnKb", "")
        ' The block runs only when the Form_EnKb entry reads 0, sizing Panel_en_kb for CreEnKeyBtn
        ' and then storing 1 there.
        If info = 0 Then
            Panel_en_kb.Width = Me.Width - 14
            Panel_en_kb.Height = 220
            Dim objBtnCre
            objBtnCre = New CreEnKeyBtn(Me, Panel_en_kb, "MAIN")
            _MyConfig.TmpTo_config("Form_EnKb", 1)
        End If

    End Sub

End Class
