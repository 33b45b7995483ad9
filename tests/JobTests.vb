Imports belrefen

' One test a job, driven through the program's own forms as main_win opens them.
Public Class JobTests

    ''' <summary>
    ''' Covers a refused login, the full menu set of the demo account, logout, and the rehashing of
    ''' a password stored as plain text.
    ''' </summary>
    <Fact>
    Public Sub Login_enables_the_menus_of_the_powers_and_refuses_a_wrong_password()
        Run(Sub()
                Login("demo", "wrong")
                Assert.Contains(_LANGDATA("FORM_LOGIN_MSG_1"), Messages)
                ' POS staying disabled shows that the refused login granted no power.
                Assert.False(F.main_win.ToolStripMenuItem_POS.Enabled)
                Login("demo", "demo")
                For Each item In {F.main_win.ToolStripMenuItem_sys, F.main_win.ToolStripMenuItem_member, F.main_win.ToolStripMenuItem_cust,
                                  F.main_win.ToolStripMenuItem_goods, F.main_win.ToolStripMenuItem_POS, F.main_win.ToolStripMenuItem_ALLREPORT}
                    Assert.True(item.Enabled, item.Name)
                Next
                ' Logging out must put the login box back at the exact bounds it had when the
                ' program started.
                F.main_win.ToolStripMenuItem_logout.PerformClick()
                Assert.Equal(F.Form_login.GroupBox_login.Bounds, LoginAtStart)

                ' a password stored before hashing still logs in, and is stored hashed from then on
                Sql("INSERT INTO pos_user (ur_id, ur_pwd, ur_power) VALUES ('old', 'pw1', 'pos')")
                ' The first login matches the plain stored text; the assertion after it proves the
                ' stored value was then rewritten.
                Login("old", "pw1")
                Assert.NotEqual("pw1", One("SELECT ur_pwd FROM pos_user WHERE ur_id='old'"))
                ' A second login with the same typed password must match the rewritten value; POS
                ' is enabled because the inserted row's power is 'pos'.
                Login("old", "pw1")
                Assert.True(F.main_win.ToolStripMenuItem_POS.Enabled)
            End Sub)
    End Sub

    ''' <summary>
    ''' Choosing Traditional Chinese and saving must write LANG 0 under [VER] and rename the system
    ''' menu at once.
    ''' </summary>
    <Fact>
    Public Sub Language_switch_is_saved_and_renames_the_menus()
        Run(Sub()
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_sys.PerformClick()
                F.Form_sys.RadioButton_tw.Checked = True
                F.Form_sys.Button_sys_save.PerformClick()
                Assert.Equal("0", oIniInfo.GetIniValue("VER", "LANG"))
                Assert.Equal("系統設定", F.main_win.ToolStripMenuItem_sys.Text)
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_sys.PerformClick()
                ' Switching back to English must rename the menu again, so the rename follows each
                ' save, not only the first.
                F.Form_sys.RadioButton_en.Checked = True
                F.Form_sys.Button_sys_save.PerformClick()
                Assert.Equal("System", F.main_win.ToolStripMenuItem_sys.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Config_dialog_saves_the_connection_that_the_next_start_uses()
        Run(Sub()
                ' Points DATABASE at a name that does not exist, so the later check passes only if
                ' the dialog's save rewrote it.
                oIniInfo.MdiIniValue("DB", "DATABASE", "nowhere")
                Answer = Sub(dlg)
                             CType(dlg, Form_config).TextBox_database.Text = "belrefen_test"
                             CType(dlg, Form_config).Button1_save.PerformClick()
                         End Sub
                ' The handler set in Answer fills the database box and saves while the modal
                ' dialog is open.
                F.Form_config.ShowDialog()
                ' The dialog changed only the database, yet the port written must be 3307.
                Assert.Equal("3307", oIniInfo.GetIniValue("DB", "PORT"))
                ' Reconnecting rebuilds the connection string from the ini file, so SELECT
                ' DATABASE() reports the saved name.
                objMysql.Dispose_mysql()
                objMysql.conn_mysql(0)
                Assert.Equal("belrefen_test", One("SELECT DATABASE()"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Covers saving an account with one power, refusing a second save with the same id, and
    ''' re-saving without changing the password.
    ''' </summary>
    <Fact>
    Public Sub Account_is_saved_with_its_powers_and_a_duplicate_id_is_refused()
        Run(Sub()
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_member.PerformClick()
                Answer = Sub(dlg)
                             Dim m As Form_member_mdi = dlg
                             m.TextBox_ur_id.Text = "amy"
                             m.TextBox_ur_name.Text = "Amy"
                             m.TextBox_ur_pwd.Text = "pw"
                             ' The only power box ticked; the menu checks after the login show it
                             ' grants POS but not system settings.
                             m.CheckBox5.Checked = True
                             m.Button1_save.PerformClick()
                             ' Closes only when the save left the dialog open, which is the case
                             ' after the duplicate id is refused.
                             If m.Visible Then m.Close()
                         End Sub
                F.Form_member.Button_add.PerformClick()
                ' The second add with the same id must yield exactly one message, the duplicate
                ' notice, and leave one row.
                F.Form_member.Button_add.PerformClick()
                Assert.Equal(New String() {_LANGDATA("ACCOUNTID") & _LANGDATA("HASEXISTED")}, Messages)
                Assert.Equal("1", One("SELECT count(*) FROM pos_user WHERE ur_id='amy'"))
                Login("amy", "pw")
                Assert.True(F.main_win.ToolStripMenuItem_POS.Enabled)
                Assert.False(F.main_win.ToolStripMenuItem_sys.Enabled)
                ' The stored password must differ from the typed "pw", so it is not kept as plain
                ' text.
                Assert.NotEqual("pw", One("SELECT ur_pwd FROM pos_user WHERE ur_id='amy'"))

                ' saved again with the password it shows: the one stored still logs in
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_member.PerformClick()
                Dim grid = F.Form_member.DataGridView_member
                ' Making a cell of the amy row current is what picks the account that Button_mdi
                ' opens for editing.
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("ur_id").Value = "amy").Cells("ur_name")
                Answer = Sub(dlg) CType(dlg, Form_member_mdi).Button1_save.PerformClick()
                F.Form_member.Button_mdi.PerformClick()
                ' Logging in with the original "pw" after a save with no edits shows the stored
                ' value was not replaced.
                Login("amy", "pw")
                Assert.True(F.main_win.ToolStripMenuItem_POS.Enabled)
            End Sub)
    End Sub

    ''' <summary>
    ''' Covers saving a customer, refusing a duplicate customer number, and deleting the customer
    ''' from its edit dialog.
    ''' </summary>
    <Fact>
    Public Sub Customer_is_saved_a_duplicate_number_refused_and_deleted()
        Run(Sub()
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_cust.PerformClick()
                Answer = Sub(dlg)
                             Dim c As Form_cust_mdi = dlg
                             c.TextBox_ct_no.Text = "C001"
                             c.TextBox_ct_name.Text = "Bob"
                             c.Button1_save.PerformClick()
                             If c.Visible Then c.Close()
                         End Sub
                F.Form_cust.Button_add.PerformClick()
                F.Form_cust.Button_add.PerformClick()
                ' Only the second add raises a message, and it ends with the duplicate notice.
                Assert.Single(Messages)
                Assert.EndsWith(_LANGDATA("HASEXISTED"), Messages(0))
                Assert.Equal("Bob", One("SELECT ct_name FROM cust WHERE ct_no='C001'"))
                Dim grid = F.Form_cust.DataGridView_cust
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("ct_no").Value = "C001").Cells("ct_name")
                ' The edit dialog's delete button removes the record selected in the grid above.
                Answer = Sub(dlg) CType(dlg, Form_cust_mdi).Button_del.PerformClick()
                F.Form_cust.Button_mdi.PerformClick()
                Assert.Equal("0", One("SELECT count(*) FROM cust WHERE ct_no='C001'"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Covers a category, a subcategory under it, and goods under both, each with the duplicate
    ''' refusal.
    ''' </summary>
    <Fact>
    Public Sub Category_subcategory_and_goods_are_saved_and_a_duplicate_refused()
        Run(Sub()
                Login("demo", "demo")
                F.main_win.類別管理ToolStripMenuItem.PerformClick()
                Answer = Sub(dlg)
                             ' One handler serves both dialogs: Button_add opens the category
                             ' dialog and Button_add2 the subcategory one.
                             If TypeOf dlg Is Form_gcm_mdi Then
                                 CType(dlg, Form_gcm_mdi).TextBox_ca_name.Text = "Drinks"
                                 CType(dlg, Form_gcm_mdi).Button1_save.PerformClick()
                             Else
                                 ' FindStringExact gives the index of the exact text "Drinks", or
                                 ' -1 when it is absent.
                                 CType(dlg, Form_gcs_mdi).ComboBox_gcm.SelectedIndex = CType(dlg, Form_gcs_mdi).ComboBox_gcm.FindStringExact("Drinks")
                                 CType(dlg, Form_gcs_mdi).TextBox_c2_name.Text = "Tea"
                                 CType(dlg, Form_gcs_mdi).Button1_save.PerformClick()
                             End If
                             If dlg.Visible Then dlg.Close()
                         End Sub
                F.Form_goods_cat_main.Button_add.PerformClick()
                F.Form_goods_cat_main.Button_add.PerformClick()
                Assert.Equal(New String() {_LANGDATA("NAME0") & _LANGDATA("HASEXISTED")}, Messages)
                F.Form_goods_cat_main.Button_add2.PerformClick()
                ' The join proves the subcategory was stored under the Drinks category through
                ' ca_sn.
                Assert.Equal("Tea", One("SELECT c2_name FROM goods_cat_2 a JOIN goods_cat_main b ON a.ca_sn=b.ca_sn WHERE ca_name='Drinks'"))

                F.main_win.商品管理ToolStripMenuItem.PerformClick()
                ' The goods group box must start inside the form's client area.
                Assert.InRange(F.Form_goods.GroupBox_goods.Top, 0, F.Form_goods.ClientSize.Height)
                Answer = Sub(dlg)
                             Dim g As Form_goods_mdi = dlg
                             g.ComboBox_gcm.SelectedIndex = g.ComboBox_gcm.FindStringExact("Drinks")
                             g.ComboBox_gcs.SelectedIndex = g.ComboBox_gcs.FindStringExact("Tea")
                             g.TextBox_gs_id.Text = "A001"
                             g.TextBox_gs_name.Text = "Green tea"
                             g.TextBox_gs_price0.Text = "35"
                             g.Button1_save.PerformClick()
                             If g.Visible Then g.Close()
                         End Sub
                F.Form_goods.Button_add.PerformClick()
                F.Form_goods.Button_add.PerformClick()
                ' The category duplicate message is still in the list, so the goods id duplicate
                ' is the second message.
                Assert.Equal(2, Messages.Count)
                Assert.Equal(_LANGDATA("ID") & _LANGDATA("HASEXISTED"), Messages(1))
                ' The price is stored as 35 and the goods row is tied to the Tea subcategory
                ' through c2_sn.
                Assert.Equal("35", One("SELECT gs_price0 FROM goods a JOIN goods_cat_2 b ON a.c2_sn=b.c2_sn WHERE gs_id='A001' AND c2_name='Tea'"))
                Assert.Contains(F.Form_goods.DataGridView_goods.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("gs_id").Value = "A001")

                ' typed text that names no category: the main box asks for one, the sub box shows all goods
                F.Form_goods.ComboBox_gcm.Text = "none"
                ' The main box's unknown text has already added the third message; the unknown sub
                ' box text leaves C2Sn at 0, meaning no subcategory filter.
                F.Form_goods.ComboBox_gcs.Text = "none"
                Assert.Equal(_LANGDATA("PLEASEINPUT") & _LANGDATA("CAT_MAIN"), Messages(2))
                Assert.Equal(0, F.Form_goods.C2Sn)
            End Sub)
    End Sub

    ''' <summary>
    ''' Covers a POS sale by typed goods code and by goods button, then the money checkout, account
    ''' check, day checkout and exit.
    ''' </summary>
    <Fact>
    Public Sub Pos_sale_is_saved_with_its_lines_and_closed_by_the_day_checkout()
        Run(Sub()
                ' Seeds a category and goods 9001 at price 20, so the sale can be built from both
                ' the keypad and the goods buttons.
                Sql("INSERT INTO goods_cat_main (ca_idx, ca_name) VALUES (0, 'Snacks');" &
                    "INSERT INTO goods (gs_id, gs_name, gs_price0, ca_sn) SELECT '9001', 'Chips', 20, ca_sn FROM goods_cat_main WHERE ca_name='Snacks';")
                Login("demo", "demo")
                ' Read inside the handler while the POS form is open, and asserted only after it
                ' closes.
                Dim lines = 0, openSales = ""
                Answer = Sub(dlg)
                             If TypeOf dlg Is Form_pos Then
                                 Dim pos As Form_pos = dlg
                                 Dim keys = pos.Panel_main_kb.Controls.OfType(Of Button)()
                                 ' the keypad types through keybd_event: the X pointer must be over the window
                                 Dim p = pos.PointToScreen(New Point(pos.Width \ 2, pos.Height \ 2))
                                 Process.Start("xdotool", String.Format("mousemove {0} {1}", p.X, p.Y)).WaitForExit()
                                 Pump()
                                 ' Typing "9", "00", "1" gives code 9001 and ENTER adds it as one
                                 ' line.
                                 For Each k In {"9", "00", "1", "ENTER"}
                                     ' A key is found by its caption or by its Tag.
                                     keys.First(Function(b) b.Text = k OrElse b.Tag = k).PerformClick()
                                     Pump()
                                 Next
                                 pos.TableLayoutPanel_gc.Controls.OfType(Of Button).First(Function(b) b.Text = "Snacks").PerformClick()
                                 ' The first goods button of the Snacks category is passed
                                 ' straight to the handler the goods buttons use, adding the
                                 ' second line.
                                 Dim chips = pos.TableLayoutPanel_gs.Controls("btn1").Controls(0)
                                 pos.GoodsKbFunc(chips, EventArgs.Empty)
                                 lines = pos.ListView_buy.Items.Count
                                 ' Clicked in this order: money checkout, account check, day
                                 ' checkout, exit.
                                 For Each k In {"MONEYCHECKOUT", "CHECK_ACCOUNTS", "DAYCHECKOUT", "EXITPOS"}
                                     keys.First(Function(b) b.Tag = k).PerformClick()
                                 Next
                             ElseIf TypeOf dlg Is Form_CHECK_ACCOUNTS Then
                                 ' The account check shows the sales total before the day checkout
                                 ' closes them.
                                 openSales = CType(dlg, Form_CHECK_ACCOUNTS).Label_money.Text
                                 dlg.Close()
                             ElseIf TypeOf dlg Is Form_checkout Then
                                 CType(dlg, Form_checkout).Button1.PerformClick()
                             Else
                                 CType(dlg, Form_DAYCHECKOUT).Button1.PerformClick()
                             End If
                         End Sub
                F.main_win.ToolStripMenuItem_POS.PerformClick()
                Assert.Equal(2, lines)
                ' The total shown must equal the sales closed in the last minute, the ones the day
                ' checkout just closed.
                Assert.Equal(One("SELECT sum(om_Smoney) FROM goods_out_main WHERE om_close=1 AND om_close_date >= now() - INTERVAL 1 MINUTE"), openSales)
                ' The newest sale: 2 × 20 = 40, closed flag 1, shift rank 1 padded to P0001.
                Assert.Equal("40|1|P0001", One("SELECT concat(om_Smoney,'|',om_close,'|P',lpad(pos_print_rank,4,'0')) FROM goods_out_main ORDER BY om_no DESC"))
                ' Quantity 2 at price 20, whether the two adds became one detail line or two.
                Assert.Equal("2", One("SELECT sum(od_amt) FROM goods_out_detail d JOIN goods g ON d.gs_sn=g.gs_sn WHERE gs_id='9001' AND od_price=20"))
            End Sub)
    End Sub

End Class
''' <summary>
''' Report tests over fixed sales: totals by date range, the detail dialog, export to file, paging
''' and print preview.
''' </summary>
Public Class ReportTests

    ' Three sales on two days, and one line on the first sale.
    Private Shared Sub Sales()
        ' Sale 901 is 100 − 10 − 5 = 85, sale 902 is 50, sale 903 is 30 on the next day; the
        ' second detail line of 901 has goods sn -1 and price 0.
        Sql("INSERT INTO goods (gs_id, gs_name, gs_price0) VALUES ('R001', 'Cola', 25);" &
            "INSERT INTO goods_out_main (om_no, om_bill_sn, om_date, om_money, om_Odiscount, om_Sdiscount, om_Smoney, ct_sn, pos_print_rank) VALUES" &
            " (901, 'P202001010001', '2020-01-01 10:00:00', 100, 10, 5, 85, -1, 1), (902, 'P202001010002', '2020-01-01 11:00:00', 50, 0, 0, 50, -1, 1)," &
            " (903, 'P202001020001', '2020-01-02 09:00:00', 30, 0, 0, 30, -1, 2);" &
            "INSERT INTO goods_out_detail (om_no, gs_sn, od_amt, od_price) SELECT 901, gs_sn, 4, 25 FROM goods WHERE gs_id='R001';" &
            "INSERT INTO goods_out_detail (om_no, gs_sn, od_amt, od_price) VALUES (901, -1, 1, 0);")
    End Sub

    ''' <summary>
    ''' The report is checked right after the pickers change, so setting them is enough to refresh
    ''' it.
    ''' </summary>
    Private Shared Sub Range(ByVal first As Date, ByVal last As Date)
        F.Form_SELLREPORT.DateTimePicker_S.Value = first
        F.Form_SELLREPORT.DateTimePicker_E.Value = last
    End Sub

    <Fact>
    Public Sub Report_shows_the_sales_and_totals_of_the_date_range_detail_and_export()
        Run(Sub()
                Sales()
                Login("demo", "demo")
                F.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                Dim rep = F.Form_SELLREPORT
                Assert.InRange(rep.GroupBox_goods.Top, 0, rep.ClientSize.Height)
                ' A day without sales must give no rows and blank totals.
                Range(#1/3/2020#, #1/3/2020#)
                Assert.Equal(0, rep.DataGridView_list.Rows.Count)
                Assert.Equal("", rep.Label_om_Smoney.Text)
                Range(#1/1/2020#, #1/1/2020#)
                Assert.Equal(2, rep.DataGridView_list.Rows.Count)
                ' Sales 901 and 902: 100 + 50 = 150, discounts 10 and 5, due 85 + 50 = 135.
                Assert.Equal({"150", "10", "5", "135"}, {rep.Label_om_money.Text, rep.Label_om_Odiscount.Text, rep.Label_om_Sdiscount.Text, rep.Label_om_Smoney.Text})
                ' A customer sn of -1 shows the default customer name.
                Assert.Equal(_LANGDATA("DEFAULTCUST"), rep.DataGridView_list.Rows(0).Cells("ct_name").Value)

                Dim detail As New List(Of String)
                Answer = Sub(dlg)
                             For Each item As ListViewItem In CType(dlg, Form_SELLREPORT_mdi).ListView_detail.Items
                                 detail.Add(String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)))
                             Next
                             dlg.Close()
                         End Sub
                rep.Button_mdi.PerformClick()
                ' Each row reads name|quantity|price|amount: Cola 4 × 25 = 100, and the goods sn
                ' -1 line shows the special goods name with 1, 0, 0.
                Assert.Equal({"Cola|4|25|100", _LANGDATA("SPC_GOOD_Y") & "|1|0|0"}, detail)

                Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "belrefen-export.xls")
                Answer = Sub(dlg)
                             ' In the save dialog the empty combo box takes the file name, then
                             ' Save is clicked.
                             dlg.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = file
                             dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                         End Sub
                ' the program goes on after an export: another range, another export
                For Each day In {#1/1/2020#, #1/2/2020#}
                    Range(day, day)
                    ' Deleting first ensures the lines read back come from this export.
                    IO.File.Delete(file)
                    rep.Button_export.PerformClick()
                    Assert.Empty(Crashes)
                    ' Data rows are cut at "P2" so the time column is left out; day 1 gives bill
                    ' 901's subtotal 100, discount % 10, discount 5, due 85, shift 1 and an empty
                    ' customer.
                    Assert.Equal({"Time	Bill No.	Subtotal	Discount %	Discount	Amount due	Shift No.	Customer", If(day.Day = 1, "P202001010001	100	10	5	85	1	", "P202001020001	30	0	0	30	2	")},
                                 IO.File.ReadAllLines(file).Take(2).Select(Function(l) If(l.StartsWith("Time"), l, l.Substring(l.IndexOf("P2")))))
                Next

                ' more than a page of sales: every row of a page shows whole, on screen above the totals and in print
                Sql(String.Join(";", Enumerable.Range(1001, 45).Select(Function(i) String.Format("INSERT INTO goods_out_main (om_no, om_bill_sn, om_date, ct_sn) VALUES ({0}, 'B{0}', '2020-01-04 10:00:00', -1)", i))))
                Range(#1/4/2020#, #1/4/2020#)
                ' The rows displayed in full must equal the page size list_PageRec.
                Assert.Equal(rep.list_PageRec, rep.DataGridView_list.DisplayedRowCount(False))
                ' The grid's bottom edge must stay above the totals panel.
                Assert.InRange(rep.DataGridView_list.Bottom, 0, rep.Panel_count.Top)
                Dim shown = 0, bound = 0

                ' print preview: Mono draws it only with an installed printer (scripts/printer.sh); the page holds more than background
                Dim ink = 0
                Answer = Sub(dlg)
                             If TypeOf dlg Is PrintPreviewDialog Then
                                 Dim doc = CType(dlg, PrintPreviewDialog).Document
                                 ' A preview controller renders pages as images, so they can be
                                 ' inspected without printing.
                                 doc.PrintController = New Printing.PreviewPrintController
                                 doc.Print()
                                 Dim page As New Bitmap(CType(doc.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()(0).Image)
                                 ' Every second pixel in each direction is sampled; brightness
                                 ' below 0.3 counts as ink.
                                 For x = 0 To page.Width - 1 Step 2
                                     For y = 0 To page.Height - 1 Step 2
                                         If page.GetPixel(x, y).GetBrightness() < 0.3 Then ink += 1
                                     Next
                                 Next
                             End If
                             If TypeOf dlg Is Form_SELLREPORT_PRINT Then
                                 Dim grid = CType(dlg, Form_SELLREPORT_PRINT).DataGridView_list
                                 ' Every row bound to the print grid must be displayed in full.
                                 shown = grid.DisplayedRowCount(False)
                                 bound = grid.Rows.Count
                                 CType(dlg, Form_SELLREPORT_PRINT).Button_preview.PerformClick()
                             End If
                             dlg.Close()
                         End Sub
                rep.Button_print.PerformClick()
                ' More than 100 dark sampled pixels means the page holds more than background.
                Assert.True(ink > 100, "ink " & ink)
                Assert.Equal(bound, shown)
                ' No message box was raised by any step of this test.
                Assert.Empty(Messages)
            End Sub)
    End Sub

End Class
