' Prepares the point-of-sale form when it opens and empties PayMoneyInfo when it closes. On load
' it maximizes the window, routes keystrokes through the form, reads the print-rank setting, fills
' in the date, time and cashier name, clears the customer and starts Timer1. It then sets
' localized captions, lays out the on-screen keypad below the payment panel, and builds the
' category and goods grids with their page buttons. The final step moves input focus, once every
' control is placed and wired.
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    Public MainInputVar As Object

    Private Sub Form_pos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing here keeps PayMoneyInfo's contents from outliving this form instance.
        PayMoneyInfo.Clear()
    End Sub

    Private Sub Form_pos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' With KeyPreview on, the form sees each keystroke before the focused control does.
        Me.KeyPreview = True
        SetPosPrintRank("get")

        MainInputVar = TextBox_input
        TextBox_Date.Text = Format(Now, _MyConfig.get_config("DataFromat", ""))
        TextBox_time.Text = Format(Now, "HH:mm:ss")
        TextBox_ur_name.Text = _MEMBER_INFO("NAME")
        SetCust(Nothing)

        Timer1.Enabled = True
        Timer1.Start()

        ' main init
        Label_Date.Text = _LANGDATA("DATE")
        Label_time.Text = _LANGDATA("TIME")
        Label_ur_name.Text = _LANGDATA("RECEIVES_THE_SILVER")
        Label_input.Text = _LANGDATA("INPUT")
        Label8.Text = _LANGDATA("CUST")
        Label7.Text = _LANGDATA("SET_INVOICE")
        Label6.Text = _LANGDATA("SET_OM_NSN")
        Label_print_arnk.Text = _LANGDATA("POSPRINTRANK")
        setShoping("init", "")
        ' The keypad sits 3 pixels below the payment panel, lines up with the buy list's left
        ' edge, and matches the payment panel's width.
        Panel_main_kb.Location = New Point(ListView_buy.Location.X, Panel_pay.Location.Y + Panel_pay.Height + 3)
        Panel_main_kb.Width = Panel_pay.Width
        Panel_main_kb.Height = 220
        Dim cre_ky_btn1 As Object = New CreKeyBtn(Me, Panel_main_kb, "MAIN")
        setGC()
        Dim e_w As Object = 42
        Dim e_h As Object = 100
        Button_gc_up.Text = _LANGDATA("PREVPAGE")
        Button_gc_up.Height = e_h
        Button_gc_up.Width = e_w
        ' Both category page buttons share ClassKbFunc_Page, which gets the clicked button as
        ' sender.
        AddHandler Button_gc_up.Click, AddressOf ClassKbFunc_Page
        Button_gc_np.Text = _LANGDATA("NEXTPAGE")
        Button_gc_np.Height = e_h
        Button_gc_np.Width = e_w
        AddHandler Button_gc_np.Click, AddressOf ClassKbFunc_Page
        ' goods
        TableLayoutPanel_gs.Tag = 0
        setGS()
        e_w = 42
        Dim e_m As Object = 4
        ' For a 400-pixel grid, Int(400 / 4) - 4 gives 96, so four buttons with 4-pixel gaps start
        ' at 0, 100, 200 and 300 and end at 396.
        e_h = Int(TableLayoutPanel_gs.Height / 4) - e_m

        ' The goods page buttons form a column 1 pixel right of the goods grid.
        Dim side_x As Object = TableLayoutPanel_gs.Location.X + TableLayoutPanel_gs.Width + 1
        Dim side_y As Object = TableLayoutPanel_gs.Location.Y
        Label_gc_title.Width = TableLayoutPanel_gs.Width + e_w
        Button_gs_top.Location = New Point(side_x, side_y)
        Button_gs_top.Text = _LANGDATA("TOPPAGE")
        Button_gs_top.Height = e_h
        Button_gs_top.Width = e_w
        Button_gs_top.Tag = 1
        AddHandler Button_gs_top.Click, AddressOf GoodsKbFunc_Page

        side_y = side_y + (e_h + e_m)
        Button_gs_up.Location = New Point(side_x, side_y)
        Button_gs_up.Text = _LANGDATA("PREVPAGE")
        Button_gs_up.Height = e_h
        Button_gs_up.Width = e_w

        AddHandler Button_gs_up.Click, AddressOf GoodsKbFunc_Page

        side_y = side_y + (e_h + e_m)
        Button_gs_np.Location = New Point(side_x, side_y)
        Button_gs_np.Text = _LANGDATA("NEXTPAGE")
        Button_gs_np.Height = e_h
        Button_gs_np.Width = e_w
        AddHandler Button_gs_np.Click, AddressOf GoodsKbFunc_Page

        side_y = side_y + (e_h + e_m)
        Button_gs_end.Location = New Point(side_x, side_y)
        Button_gs_end.Text = _LANGDATA("ENDPAGE")
        Button_gs_end.Height = e_h
        Button_gs_end.Width = e_w
        AddHandler Button_gs_end.Click, AddressOf GoodsKbFunc_Page
        RunPosKeyFunc("ChgFocus")
    End Sub

End Class
