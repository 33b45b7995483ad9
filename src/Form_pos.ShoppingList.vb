' Runs the point-of-sale shopping list through one command method: a command string picks list
' setup, a cart change passed to a TshopCar wrapper, a totals recalculation, checkout, or saving
' the sale to MySQL. Running totals are kept only as text in the form's labels. The discount
' commands therefore write a label and then call the method again with "UpdatePayInfo" to
' recompute the amount due. Checkout copies the labels into PayMoneyInfo and shows Form_checkout.
' If its Tag is 1, the method runs "moneycheckout_save", which inserts a header row and one detail
' row per list item and then runs "clean".
Imports MySql.Data.MySqlClient

Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameters are untyped, so they are late bound, and com is lowercased before matching,
    ''' so "UpdatePayInfo" reaches the "updatepayinfo" case. obj is only used by "add".
    ''' </summary>
    Public Sub setShoping(ByVal com, ByVal obj)
        Dim shopcar As Object = Nothing
        ' The wrapper is built on every call except "init", so shopcar is Nothing during setup and
        ' is only used by the cart commands.
        If Not com.ToLower = "init" Then
            shopcar = New TshopCar(Me, ListView_buy)
        End If
        Select Case com.ToLower
            Case "init"
                ' A 32-pixel row height drives both the list height and the ImageList size below.
                Dim imgsize As Object = 32
                '--'-------------------------------------------------------------項 品名 數量 單位 單價 金額
                Dim col_0 As New ColumnHeader() '項
                Dim col_1 As New ColumnHeader() '品名
                Dim col_2 As New ColumnHeader() '數量
                Dim col_3 As New ColumnHeader() '單位
                Dim col_4 As New ColumnHeader() '單價
                Dim col_5 As New ColumnHeader() '金額
                Dim BackColor As Object = Color.FromArgb(255, 255, 221)
                Label1.Text = _LANGDATA("RANK1")
                Label2.Text = _LANGDATA("GOODS")
                Label3.Text = _LANGDATA("AMT")
                Label4.Text = _LANGDATA("PRICE1")


                Label5.Text = _LANGDATA("AMOUNT0")
                Label_Smoney_til.Text = _LANGDATA("AMOUNT1")
                Label_Sdiscount_til.Text = _LANGDATA("DISCOUNT_INPUT")
                Label_Odiscount_til.Text = _LANGDATA("SHOPING_DISCOUNT")

                Label_paymoney_til.Text = _LANGDATA("COLLECTIONSS")

                ListView_buy.MultiSelect = False '不可多選
                ListView_buy.View = View.Details
                ListView_buy.GridLines = True 'gridline
                ListView_buy.FullRowSelect = True '選行
                ListView_buy.HeaderStyle = ColumnHeaderStyle.None '沒有head
                ListView_buy.BackColor = BackColor
                Panel_pay.BackColor = BackColor


                ' The list is sized for ten rows plus 40% of a row: 32*10 + 12.8 = 332.8, which is
                ' stored as about 333 pixels.
                ListView_buy.Height = imgsize * 10 + (imgsize * 0.4)
                ' The payment panel sits 3 pixels under the list, so it must be placed after the
                ' height is set.
                Panel_pay.Location = New Point(ListView_buy.Location.X, ListView_buy.Location.Y + ListView_buy.Height + 3)
                ListView_buy.HideSelection = False
                ' Clear drops both items and columns, so running "init" again rebuilds the columns
                ' from scratch.
                ListView_buy.Clear()
                Dim imgs As New ImageList()
                ' A 1-pixel-wide image that is 32 pixels tall sets the row height in Details view.
                imgs.ImageSize = New Size(1, imgsize) '設定清單大小
                ListView_buy.SmallImageList = imgs

                '---設定欄位寬度(未填滿整個LIST的憋一欄挹入最寬欄位
                col_0.Width = 40 '項
                col_0.Text = "項"
                col_0.TextAlign = HorizontalAlignment.Center
                col_1.Width = 240 '品名
                col_1.Text = "商品名稱"
                col_2.Width = 80 '數量
                col_2.Text = "數量"
                col_2.TextAlign = HorizontalAlignment.Right
                col_3.Width = 80 '單價
                col_3.Text = "單價"
                col_3.TextAlign = HorizontalAlignment.Right
                col_4.Width = 90 '金額
                col_4.Text = "金額"
                col_4.TextAlign = HorizontalAlignment.Right
                ' Five columns are added in this order, so SubItems index 2 is quantity, 3 is unit
                ' price and 4 is amount. "updatepayinfo" and "moneycheckout_save" read these
                ' indexes.
                ListView_buy.Columns.Add(col_0)
                ListView_buy.Columns.Add(col_1)
                ListView_buy.Columns.Add(col_2)
                ListView_buy.Columns.Add(col_3)
                ListView_buy.Columns.Add(col_4)
            Case "add"
                shopcar.addItem(obj)
            Case "clean" '清除
                shopcar.cleanItem()
                MainInputVar.Text = "" '客戶代號
                TextBox_UNO.Text = ""
                TextBox_invoice_sn.Text = ""
                ' The totals are reset to 0 so that later Val reads start from zero.
                Label_Smoney_val.Text = 0 '小計
                Label_Sdiscount_val.Text = 0 '折扣
                Label_Odiscount_val.Text = 0 '本單折扣
                Label_paymoney_val.Text = 0 '應收
                SetCust(Nothing)
            Case "del"
                shopcar.delItem(Trim(_LANGDATA("CHOICEDELITEM")))
            Case "return_goods" '退貨
                shopcar.return_goods(Trim(_LANGDATA("CHOICERGITEM")))
            Case "updatepayinfo" '更新消費總價
                Dim lstc As Object
                Dim ic As Object
                Dim i As Object
                Dim sdischeck As Object
                Dim odischeck As Object
                lstc = ListView_buy.Items.Count
                ic = 0
                '--商品合計
                For i = 0 To lstc - 1
                    ' Val turns text that is not numeric into 0. Renumbering the first column
                    ' keeps the item numbers running from 1 after a deletion. Example: amounts 100
                    ' and 250, discount 30 and order discount 10 give a subtotal of 350 and an
                    ' amount due of 310.
                    ic = ic + Val(ListView_buy.Items(i).SubItems.Item(4).Text)
                    ListView_buy.Items(i).text = i + 1
                Next
                Label_Smoney_val.Text = Val(ic) '總訂購金額
                '----折扣計算
                sdischeck = Val(Label_Sdiscount_val.Text) '折扣金額


                '----本單折扣
                odischeck = Val(Label_Odiscount_val.Text) '本單折扣
                '----實收金額
                Label_paymoney_val.Text = ic - sdischeck - odischeck

                ' Clearing the input field here also clears the value that the discount commands
                ' just read.
                MainInputVar.Text = "" '清空其他輸入欄
            Case "discount_input" '折扣設定--------------------開始
                Dim discheck As Object
                ' The input is taken as a fixed discount amount, and the recalculation then
                ' subtracts it from the subtotal.
                discheck = Val(MainInputVar.Text)  '把輸入欄的值傳過來
                Label_Sdiscount_val.Text = discheck '顯示於折扣(SHOPING)

                setShoping("UpdatePayInfo", "")
            Case "shoping_discount"
                '---所有金額調整為整數
                Dim shopdischeck As Object, MoneyT As Object
                shopdischeck = Val(MainInputVar.Text) '把輸入欄的值傳過來
                MoneyT = Val(Label_Smoney_val.Text)
                ' The input is a percentage of the current subtotal label, rounded down. For 10 on
                ' a subtotal of 355, Floor(35.5) gives 35. This relies on the subtotal having been
                ' updated before.
                Label_Odiscount_val.Text = Math.Floor(MoneyT * (shopdischeck * 0.01))
                setShoping("UpdatePayInfo", "")

            Case "moneycheckout"
                ' An empty list shows a message and stops before any dialog or save.
                If ListView_buy.Items.Count = 0 Then
                    MsgBox(_LANGDATA("SHOPCARISNULL"))
                    Exit Sub

                Else
                    Dim pmoney As Object


                    pmoney = Val(MainInputVar.Text) '直接付現---------
                    ' An empty or zero input means the customer pays exactly the amount due shown
                    ' in the label.
                    If pmoney = 0 Then '設定為0時預設實收金額
                        pmoney = Label_paymoney_val.Text
                    End If

                    ' PayMoneyInfo is cleared and refilled, so the save step reads the label
                    ' values as they were at checkout time.
                    PayMoneyInfo.Clear()
                    PayMoneyInfo.Add("Smoney", Label_Smoney_val.Text)
                    PayMoneyInfo.Add("Sdiscount", Label_Sdiscount_val.Text)
                    PayMoneyInfo.Add("Odiscount", Label_Odiscount_val.Text)
                    PayMoneyInfo.Add("paymoney", Label_paymoney_val.Text) '原實收金額
                    PayMoneyInfo.Add("PayMoneyTrue", pmoney)

                    Dim f As New Form_checkout
                    f.ShowDialog()
                    ' Only a Tag of 1 saves the sale. Any other result leaves the cart and totals
                    ' untouched.
                    If f.Tag = 1 Then
                        '存入資料庫
                        setShoping("moneycheckout_save", "")
                    End If
                    f.Dispose()
                End If

            Case "moneycheckout_save" '存入資料庫-------------------------------------
                Dim lstc = ListView_buy.Items
                Dim lstc_c = lstc.Count
                Dim i As Object
                Dim sql = ""
                Dim applytype_o As Object '只為了放入stock改多動
                ' The next header number is the largest existing om_no plus one. It is read from
                ' the first row in descending order.
                sql = "SELECT * FROM goods_out_main ORDER BY om_no DESC LIMIT 0,1"
                Dim ISC = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
                Dim new_isc = Val(ISC) + 1
                sql = "insert INTO goods_out_main SET "
                sql &= " om_no =" & new_isc
                sql &= ",om_bill_sn =trim('" & CreateBill_Sn("P", "goods_out_main", "om_bill_sn") & "')"
                sql &= ",om_invoice_sn =trim('" & MySqlHelper.EscapeString(TextBox_invoice_sn.Text) & "')"
                sql &= ",om_uno =trim('" & MySqlHelper.EscapeString(TextBox_UNO.Text) & "')"
                sql &= ",om_Odiscount =" & Val(PayMoneyInfo("Odiscount"))
                sql &= ",om_Sdiscount =" & Val(PayMoneyInfo("Sdiscount"))
                sql &= ",om_date =trim('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                ' om_money holds the subtotal, while om_Smoney holds the amount due after both
                ' discounts.
                sql &= ",om_money =" & Val(PayMoneyInfo("Smoney"))
                sql &= ",om_Smoney =" & Val(PayMoneyInfo("paymoney")) '原實收金額
                sql &= ",om_ur_no =" & _MEMBER_INFO("SN")
                sql &= ",ct_sn =" & Val(TextBox_ct_name.Tag)
                ' Only the last four characters of the print-rank text are stored, as a number.
                sql &= ",pos_print_rank =" & Val(Microsoft.VisualBasic.Right(TextBox_print_rank.Text, 4))

                Dim rc As Object = objMysql.query_mysql(sql, "", MsgBoxResult.Yes)
                ' The print rank is updated only after the header insert has been issued.
                SetPosPrintRank("set") 'set print_rank

                '從來不分別入(每一樣商品都是一筆成交
                For i = 0 To lstc_c - 1
                    applytype_o = lstc(i).Tag '商品代號
                    Dim sub_items = lstc(i).SubItems
                    Dim dt = sub_items.Item(2).Text '數量
                    Dim dp = sub_items.Item(3).Text '單價
                    Dim dm = sub_items.Item(4).Text '金額
                    sql = "insert INTO goods_out_detail SET "
                    sql &= " om_no =" & new_isc
                    sql &= ",gs_sn =" & Val(applytype_o)
                    sql &= ",od_amt =" & Val(dt)
                    sql &= ",od_price =" & Val(dp)
                    rc = objMysql.query_mysql(sql, "", MsgBoxResult.Yes)

                Next


                ' Clearing the list and the fields readies the form for the next sale.
                setShoping("clean", "")
        End Select
    End Sub
End Class
