' Runs the point-of-sale screen's event handlers: a timer shows the clock, and form-level key
' presses build a goods code or quantity in MainInputVar, where Enter looks the code up through
' SchGoods and adds the item to the cart with setShoping("add"). Category and goods buttons carry
' pipe-separated values in their Tag, which the click handlers split into the shared GS_SetData
' and GC_SetData settings before redrawing the panels. The print rank counter lives in config row
' PosPrintRank, customer lookup fills the customer boxes, and clicking a cart row after typing a
' number changes that row's quantity and totals. Most handlers clear MainInputVar after acting.
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The "HH:mm:ss" format gives 24-hour time, for example 14:05:09, refreshed on each tick.
        TextBox_time.Text = Format(Now, "HH:mm:ss")
    End Sub

    Private Sub Form_pos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KEY As Object
        Dim KeyHandled As Object
        ' Cases compare character codes: 13 is Enter, 27 Esc, 8 Backspace, 46 '.' and 45 '-'.
        KEY = Asc(e.KeyChar)
        KeyHandled = False

        With MainInputVar
            ' The length is taken once from the trimmed text, before this key is applied, and the
            ' dot, minus and backspace rules below all use it.
            Dim LenOfinput As Object = Len(Trim(.Text))
            Dim DotPos As Object

            PlayKeySound()
            Select Case KEY
                Case 13 '' 13 27 39 92
                    If .Text <> "" Then
                        Dim data As Object
                        Dim InpData As Dictionary(Of String, String)

                        ' The lookup result is read by the keys gs_sn, gs_name and gs_price0.
                        data = SchGoods(.Text, "")


                        InpData = New Dictionary(Of String, String)
                        ' If the lookup gives nothing usable, the indexing throws, the exception
                        ' is ignored and nothing is added, but the input is still cleared.
                        Try
                            InpData("SN") = data("gs_sn")  ''gs_name,gs_price0
                            InpData("NAME") = data("gs_name")  ''gs_name,gs_price0
                            InpData("PRICE") = data("gs_price0")  ''gs_name,gs_price0
                            setShoping("add", InpData)
                        Catch ex As Exception

                        End Try
                        .Text = ""
                    End If

                    ' Enter is consumed even when the input is empty.
                    KeyHandled = True
                Case 27 ''clearText
                    .Text = ""
                    KeyHandled = True
                Case 39
                    KeyHandled = True

                Case 92
                    KeyHandled = True
                Case Else
                    ' Only when the input box lacks focus does the form append characters itself;
                    ' otherwise the key is left to the control.
                    If MainInputVar.Focused = False Then
                        Dim IsAlpha As Boolean
                        IsAlpha = (KEY >= 65 And KEY <= 90) Or (KEY >= 97 And KEY <= 122)
                        ' Letters, digits, '.', '-' and Backspace pass this filter, and any other
                        ' key is swallowed.
                        If Not IsAlpha And Not IsNumeric(e.KeyChar) And KEY <> 46 And KEY <> 8 And KEY <> 45 Then
                            KeyHandled = True
                        ElseIf KEY = 46 Then
                            DotPos = InStr(.Text, ".")
                            ' A dot is refused on empty input or when one is already present, so
                            ' "12" becomes "12." and a second '.' is ignored.
                            If LenOfinput = 0 Then
                                KeyHandled = True
                            ElseIf DotPos = 0 Then
                                .Text = .Text & e.KeyChar
                                KeyHandled = False
                            Else
                                KeyHandled = True
                            End If
                        ElseIf KEY = 45 Then
                            ' A minus sign is accepted only as the first character.
                            If LenOfinput = 0 Then
                                .Text = .Text & e.KeyChar
                                KeyHandled = False
                            Else
                                KeyHandled = True
                            End If
                        ElseIf KEY = 8 Then
                            If LenOfinput > 0 Then
                                ' Backspace drops the last character, so "123" becomes "12".
                                .Text = Mid(.Text, 1, LenOfinput - 1)
                            End If
                            KeyHandled = True
                        Else
                            .Text = .Text & e.KeyChar
                            KeyHandled = False
                        End If
                    Else
                        KeyHandled = False
                    End If
            End Select
        End With
        e.Handled = KeyHandled
    End Sub
    Public Sub ClassKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim stat As Object

        Dim cate_tag As Object
        Dim Cate_sn As Object
        Dim data() As String

        MainInputVar.Text = ""
        ' sender is a category button: its Text becomes the title, and its Tag "sn|mode" is split
        ' on PipeStr, so the Tag needs at least two fields.
        cate_tag = Trim(sender.text)
        data = Split(sender.tag, PipeStr)
        Cate_sn = Trim(data(0))  ''cate_sn
        stat = Trim(data(1))  ''顯示方式 內容

        ' The display mode is stored on the panel Tag and in GS_SetData before SetupPanel_GS reads
        ' the settings.
        TableLayoutPanel_gs.Tag = stat  '' 變更分類狀態 顯示方式
        GS_SetData("FillMode") = stat   '' 變更貨物分類顯示方式
        GS_SetData("SN") = Cate_sn      ''  變更顯示分頁
        Label_gc_title.Text = cate_tag '' 變更顯示標題
        SetupPanel_GS(GS_SetData) ''配置貨物
    End Sub

    Public Sub ClassKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Page As Object

        MainInputVar.Text = ""
        ' Val turns an empty or non-numeric Tag into 0, and the click is then ignored.
        Page = Val(sender.tag)
        If Page = 0 Then
            Exit Sub
        End If
        GC_SetData("Page") = Page '' 變更顯示分頁
        SetupPanel_GC(GC_SetData) ''配置分類 '' 變更顯示分頁
    End Sub

    Public Sub GoodsKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim InpData As Dictionary(Of String, String)
        Dim data() As String

        MainInputVar.Text = ""
        ' The Tag holds "sn|name|price"; Val makes sn and price numeric before they go into the
        ' string dictionary.
        data = Split(sender.tag, PipeStr)

        InpData = New Dictionary(Of String, String)
        InpData("SN") = Val(data(0))
        InpData("NAME") = data(1)
        InpData("PRICE") = Val(data(2))
        setShoping("add", InpData)
    End Sub

    Public Sub GoodsKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Page As Object

        MainInputVar.Text = ""
        Page = Val(sender.tag)
        If Page = 0 Then
            Exit Sub
        End If
        GS_SetData("Page") = Page ''
        SetupPanel_GS(GS_SetData) ''
    End Sub

    Public Function SetPosPrintRank(ByVal mode) As Object

        Dim PrintRank As Object
        Dim base As Object
        Dim RankText As Object
        Dim rs_conf As Dictionary(Of String, Object)
        Dim rank As Object
        ' The current counter is read first, and Nothing means no saved value.
        PrintRank = _MyConfig.get_config("PosPrintRank", "cont1")
        rs_conf = New Dictionary(Of String, Object)
        rs_conf("id") = "PosPrintRank"

        ' "init", or a missing value, resets the counter to 1 and saves it.
        If mode = "init" Or PrintRank Is Nothing Then '' PosPrintRank
            rs_conf("cont1") = 1
            _MyConfig.replace_config(rs_conf)
            PrintRank = rs_conf("cont1")
        End If
        base = "P"
        ' "set" adds one and saves, so a stored 7 becomes 8 and shows as P0008; any other mode
        ' displays the stored value unchanged.
        If mode = "set" Then
            ''series
            rank = PrintRank + 1
            rs_conf("cont1") = rank
            _MyConfig.replace_config(rs_conf)
            RankText = base & Format(rank, "0000")
        Else
            RankText = base & Format(Val(PrintRank), "0000")
        End If
        TextBox_print_rank.Text = RankText
        ' The return value is always an empty string.
        Return ""
    End Function

    Public Function SetCust(ByVal Obj) As Object

        Dim ct_name As Object = ""
        Dim ct_sn As Object = 0
        Dim ck_ct_no As Object
        ck_ct_no = ""
        Dim SqlStr As Object
        Dim RsData As Object
        Dim ss As Object
        If Not Obj Is Nothing Then  '' SetAuth_no(obj)
            ck_ct_no = Obj
            ' The customer number is escaped before it is embedded in the query.
            SqlStr = String.Format("SELECT * FROM  cust WHERE ct_no=trim('{0}') LIMIT 0,1", MySql.Data.MySqlClient.MySqlHelper.EscapeString(ck_ct_no.ToString()))
            RsData = objMysql.query_mysql(SqlStr, "all", MsgBoxResult.No)
            ' When there is no match, the NOTFOUND message is shown and ct_name stays empty, so
            ' the defaults below apply.
            If RsData.count = 0 Then  ''null

                MsgBox(_LANGDATA("NOTFOUND"))
            Else

                ss = RsData(0)
                ct_name = ss("ct_name")
                ct_sn = ss("ct_sn")

            End If
        End If

        ' An empty name, whether from no argument, no match or an empty name in the record, falls
        ' back to the default customer.
        If ct_name = "" Then
            ct_name = _MyDefault("ct_name")
            ct_sn = _MyDefault("ct_sn")
        End If

        TextBox_ct_name.Text = ct_name
        ' The customer serial is kept in the Tag beside the shown name.
        TextBox_ct_name.Tag = ct_sn
        MainInputVar.Text = ""
        Return ""
    End Function

    Private Sub ListView_buy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_buy.Click
        Dim ed_item_qty
        Dim ed_text_qty
        ' The typed number is the new quantity, so typing 3 and clicking a row priced at 12.5 sets
        ' its line total to 37.5.
        ed_text_qty = Val(MainInputVar.Text)
        ed_item_qty = 0
        ' A selected row and a positive quantity are both needed; otherwise the click only
        ' selects.
        If ListView_buy.SelectedIndices.Count > 0 And ed_text_qty > 0 Then
            ed_item_qty = ListView_buy.FocusedItem.SubItems(2)
            ' Subitems 2, 3 and 4 are quantity, unit price and line total, and nothing changes
            ' when the quantity is already the same.
            If Not (ed_item_qty.text = ed_text_qty) Then
                Dim UnitPrice
                Dim EditShProduct
                UnitPrice = Val(ListView_buy.FocusedItem.SubItems(3).Text)
                EditShProduct = ListView_buy.FocusedItem.SubItems(4) ''line
                ed_item_qty.text = ed_text_qty
                EditShProduct.text = UnitPrice * ed_text_qty
                MainInputVar.Text = ""
                ' UpdatePayInfo recomputes the payment totals after the line changes.
                setShoping("UpdatePayInfo", "")
            End If
        End If
    End Sub

    Private Sub ListView_buy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView_buy.KeyPress
        ' All key presses are consumed, so typing does not move the list selection.
        e.Handled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click advances the print rank by one.
        SetPosPrintRank("set")
    End Sub
End Class
