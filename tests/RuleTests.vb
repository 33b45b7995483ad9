Imports belrefen

' The rules the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub CreateBill_Sn_counts_on_from_the_days_highest_number()
        Run(Sub()
                Dim today = "T" & Format(Now, "yyyyMMdd")
                ' With no rows yet the sequence starts at 0001, and the lower-case prefix "t"
                ' comes back as upper-case "T".
                Assert.Equal(today & "0001", CreateBill_Sn("t", "goods_out_main", "om_bill_sn"))
                ' Today's row ends in 0007 and yesterday's ends in 0099; the next check shows that
                ' only rows with today's prefix count, so the higher 0099 is ignored.
                Sql(String.Format("INSERT INTO goods_out_main (om_no, om_bill_sn) VALUES (801, '{0}0007'), (802, 'T{1}0099')",
                                  today, Format(Now.AddDays(-1), "yyyyMMdd")))
                ' 0007 + 1 gives 0008, and the spaces around " t " are dropped as well as the
                ' letter upper-cased.
                Assert.Equal(today & "0008", CreateBill_Sn(" t ", "goods_out_main", "om_bill_sn"))
            End Sub)
    End Sub

    <Fact>
    Public Sub My_cod64V3_decodes_what_it_encodes_and_refuses_a_changed_code()
        ' The spaces around the input are not kept: decoding gives back the trimmed text, Chinese
        ' characters and '+' included.
        Dim code = PelratecUtil.my_cod64V3(" 收銀 pos+1 ", "")
        Assert.Equal("收銀 pos+1", PelratecUtil.my_cod64V3(code, "decode"))
        ' Dropping the third character from the end makes decode return Nothing instead of any
        ' text.
        Assert.Null(PelratecUtil.my_cod64V3(code.Substring(0, code.Length - 3) & code.Substring(code.Length - 2), "decode"))
        ' Input that is blank once trimmed encodes to Nothing.
        Assert.Null(PelratecUtil.my_cod64V3("  ", ""))
    End Sub

    <Fact>
    Public Sub Config_is_stored_under_the_trimmed_id_and_read_back()
        Run(Sub()
                Dim conf As New _PelratecConfig
                ' The id " Shop " is stored as "Shop"; the apostrophe in cont1 must survive being
                ' written.
                conf.replace_config(New Dictionary(Of String, Object) From {{"id", " Shop "}, {"cont1", "Mary's"}})
                ' A new instance reads the same value, so the value outlives the object that
                ' stored it.
                Assert.Equal("Mary's", New _PelratecConfig().get_config("Shop", "cont1"))
                ' An id that was never stored gives Nothing.
                Assert.Null(conf.get_config("None", "cont1"))
                conf.TmpTo_config("Shop", "memory only")
                ' With an empty field name, get_config returns the value TmpTo_config set for the
                ' id.
                Assert.Equal("memory only", conf.get_config("Shop", ""))
                ' reget_config still returns the stored cont1, so the temporary value did not
                ' replace it.
                Assert.Equal("Mary's", conf.reget_config("Shop", "cont1"))
            End Sub)
    End Sub

    <Fact>
    Public Sub List_pages_count_up_and_a_page_out_of_range_shows_the_first()
        Run(Sub()
                ' Adds 30 categories, ca_idx 101 to 130 named Page101 to Page130, to whatever
                ' schema.sql already holds.
                Sql(String.Join(";", Enumerable.Range(1, 30).Select(Function(i) String.Format("INSERT INTO goods_cat_main (ca_idx, ca_name) VALUES ({0}, 'Page{0}')", 100 + i))))
                Login("demo", "demo")
                F.main_win.類別管理ToolStripMenuItem.PerformClick()
                Dim cat = F.Form_goods_cat_main
                Dim total = CInt(One("SELECT count(*) FROM goods_cat_main"))
                ' At 24 rows a page (see the last check), two pages hold any total from 25 to 48,
                ' seeded rows included.
                Assert.Equal(2, cat.now_Total_Page)
                cat.Button_np.PerformClick()
                Assert.Equal(2, cat.now_Page)
                ' The second page holds the remainder; with 30 rows in all it would show 6.
                Assert.Equal(total - 24, cat.DataGridView_gcm.Rows.Count)
                cat.Button_np.PerformClick()
                ' Next on the last page goes back to page 1 instead of showing an empty page.
                Assert.Equal(1, cat.now_Page)
                cat.Button_up.PerformClick()
                ' Previous on page 1 stays there, and the grid shows a full page of 24.
                Assert.Equal(1, cat.now_Page)
                Assert.Equal(24, cat.DataGridView_gcm.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub List_keeps_its_hidden_columns_and_headers_after_a_refresh()
        Run(Sub()
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_member.PerformClick()
                ' Changing page reloads the grid; the checks below show that the reload keeps
                ' ur_pwd hidden and keeps the translated ur_id header.
                F.Form_member.Button_np.PerformClick()
                Assert.False(F.Form_member.DataGridView_member.Columns("ur_pwd").Visible)
                Assert.Equal(_LANGDATA("ACCOUNTID"), F.Form_member.DataGridView_member.Columns("ur_id").HeaderText)
            End Sub)
    End Sub

    <Fact>
    Public Sub Pos_totals_discounts_returns_invoice_special_goods_and_customer_lookup()
        Run(Sub()
                ' keys of another keypad mode, on a rank MAIN uses and on one it leaves free
                Sql("INSERT INTO cust (ct_no, ct_name) VALUES ('M01', 'May'); INSERT INTO pos_key_info VALUES ('SUB1', 1, 'DAYCHECKOUT'), ('SUB1', 30, 'CHECK_PRICE')")
                Login("demo", "demo")
                Dim seen As New List(Of String)
                ' Called for each modal window that AnswerDialogs does not treat as a message box:
                ' first the POS window, then the invoice keyboard it opens.
                Answer = Sub(dlg)
                             If TypeOf dlg Is Form_EnKb Then
                                 ' the invoice keyboard: A, 1, back, 7, enter
                                 Dim keys = CType(dlg, Form_EnKb).Panel_en_kb.Controls.OfType(Of Button)()
                                 ' BACKSPACE removes the 1, so the keyboard returns "A7".
                                 For Each k In {"A", "1", _LANGDATA("BACKSPACE"), "7", _LANGDATA("ENTER")}
                                     keys.First(Function(b) b.Text = k).PerformClick()
                                 Next
                                 Return
                             End If
                             Dim pos As Form_pos = dlg
                             ' Each function is reached through the main keypad button whose Tag
                             ' names it, after the input box is filled.
                             Dim key = Sub(func As String, input As String)
                                           pos.TextBox_input.Text = input
                                           pos.Panel_main_kb.Controls.OfType(Of Button).First(Function(b) b.Tag = func).PerformClick()
                                       End Sub
                             ' Subtotal / item discount / order discount / amount to pay, read
                             ' from the screen labels.
                             Dim totals = Function() String.Join("/", pos.Label_Smoney_val.Text, pos.Label_Sdiscount_val.Text, pos.Label_Odiscount_val.Text, pos.Label_paymoney_val.Text)
                             ' Expected "SET_MEMBER": KeyBtn2 keeps its MAIN function and KeyBtn31
                             ' has no text, so the SUB1 keys inserted above show on neither
                             ' button.
                             seen.Add(pos.Panel_main_kb.Controls("KeyBtn2").Tag & pos.Panel_main_kb.Controls("KeyBtn31").Text)
                             ' Checking out an empty cart shows SHOPCARISNULL, the first recorded
                             ' message.
                             key("MONEYCHECKOUT", "")
                             pos.setShoping("add", New Dictionary(Of String, String) From {{"SN", "1"}, {"NAME", "A"}, {"PRICE", "100"}})
                             pos.setShoping("add", New Dictionary(Of String, String) From {{"SN", "2"}, {"NAME", "B"}, {"PRICE", "50"}})
                             key("DISCOUNT_INPUT", "10")
                             ' 150 = 100 + 50; less the 10 item discount, that gives 140.
                             seen.Add(totals())
                             key("SHOPING_DISCOUNT", "15")
                             ' The order discount of 15 comes out as 22, which is 15% of 150
                             ' (22.5) without the half; 150 - 10 - 22 = 118.
                             seen.Add(totals())
                             pos.ListView_buy.Items(1).Selected = True
                             ' Returning B turns its quantity to -1, so the subtotal is 100 - 50 =
                             ' 50 while both discounts stay, leaving 50 - 10 - 22 = 18.
                             key("RETURN_GOODS", "")
                             seen.Add(totals() & " " & pos.ListView_buy.Items(1).SubItems(2).Text)
                             pos.ListView_buy.SelectedItems.Clear()
                             ' DEL with nothing selected shows CHOICEDELITEM and removes nothing,
                             ' so the next new row is the third.
                             key("DEL", "")
                             ' SET_OM_NSN copies the input into TextBox_UNO; SET_INVOICE then
                             ' opens the keyboard answered above.
                             key("SET_OM_NSN", "12345678")
                             key("SET_INVOICE", "")
                             seen.Add(pos.TextBox_UNO.Text & " " & pos.TextBox_invoice_sn.Text)
                             key("ADD_SPC_GOOD_Y", "30")
                             ' The new row is item 3 with quantity 1, price 30 and amount 30, and
                             ' its Tag is -1.
                             seen.Add(String.Join("|", pos.ListView_buy.Items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)) & " " & pos.ListView_buy.Items(2).Tag)
                             key("SET_MEMBER", "M01")
                             seen.Add(pos.TextBox_ct_name.Text)
                             key("SET_MEMBER", "X99")
                             ' An unknown customer shows NOTFOUND, and the name falls back to
                             ' DEFAULTCUST.
                             seen.Add(pos.TextBox_ct_name.Text)
                             ' Closing asks CLOSEPOSWIN, which the message-box handling answers
                             ' Yes.
                             key("EXITPOS", "")
                         End Sub
                ' The POS window is modal, so this click returns only after EXITPOS closes it;
                ' Answer runs the steps in the meantime.
                F.main_win.ToolStripMenuItem_POS.PerformClick()
                Assert.Equal({"SET_MEMBER", "150/10/0/140", "150/10/22/118", "50/10/22/18 -1", "12345678 A7", "3|" & _LANGDATA("SPC_GOOD_Y") & "|1|30|30 -1", "May", _LANGDATA("DEFAULTCUST")}, seen)
                ' Message texts in the order they were shown; the closing question carries two
                ' trailing line breaks.
                Assert.Equal({_LANGDATA("SHOPCARISNULL"), _LANGDATA("CHOICEDELITEM"), _LANGDATA("NOTFOUND"), _LANGDATA("CLOSEPOSWIN") & vbNewLine & vbNewLine}, Messages)
            End Sub)
    End Sub

End Class
