' Fills a TableLayoutPanel with one page of records from the goods table, optionally filtered by
' category, and sets up the page navigation buttons. SetupPanel_GS reads layout and paging
' settings from VarObj. It counts the matching rows to get the page count, fetches up to 32 rows
' for the requested page, and builds one cell panel per row, whose labels send clicks to
' GoodsKbFunc. Static locals carry state between calls: the first call sizes the grid, and later
' calls dispose and replace the panels named btn1, btn2 and so on. Finally it stores the page in
' GS_SetData and calls RunPosKeyFunc("ChgFocus").
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    Public Function SetupPanel_GS(ByVal VarObj As Object) As Object

        ' Static values survive between calls, so CallCount tells the first layout pass apart from
        ' later refreshes.
        Static totalcount, Maxpage As Object
        Static CallCount As Object = 0

        Dim TLPobj, TableSize, SELTabname, BackColor, GoodsSQL, GSData, CaSn, ItemSn, GSName, PriceStr, TpanelName, rows, cols, FillMode, PageRows, ColorKey, ColorMode, RowHight, ColWidth, LineHight, Page, BtnNum, SELTabwhere, btnFont, btn_up, btn_np, btn_end As Object
        Dim LBLO As System.Windows.Forms.Label
        Dim I, J, StartNum As Integer
        Dim StratupW, StratupH As Single
        Dim tpanel As System.Windows.Forms.Panel
        Dim btnPadding As System.Windows.Forms.Padding
        Dim FixPos As System.Drawing.Point

        TLPobj = VarObj("TLPobj")
        TableSize = VarObj("tableSize")
        rows = VarObj("rows")
        cols = VarObj("cols")
        FillMode = VarObj("FillMode")
        Page = Val(VarObj("Page"))
        CaSn = Val(VarObj("SN"))


        BackColor = Nothing


        ' Cells split the table evenly and are floored, so a height of 400 over 5 rows gives 80.
        RowHight = CSng(Math.Floor(TableSize.Height / rows))
        ColWidth = CSng(Math.Floor(TableSize.Width / cols))
        ' The page size is fixed at 32 records, whatever the grid's rows and cols.
        PageRows = 32
        SELTabname = "goods"
        SELTabwhere = ""
        StratupW = 2.0
        StratupH = 2.0

        btnFont = New System.Drawing.Font("", 12)
        btn_up = Me.Button_gs_up
        btn_np = Me.Button_gs_np
        btn_end = Me.Button_gs_end
        btnPadding = New System.Windows.Forms.Padding(1, 1, 1, 1)
        If CaSn > 0 Then
            SELTabwhere = " WHERE ca_sn=" & CaSn
        End If
        ' Row and column styles and the StratupW/StratupH totals are built on the first call only.
        If CallCount = 0 Then
            TLPobj.RowCount = rows
            TLPobj.ColumnCount = cols
            TLPobj.CellBorderStyle = TableLayoutPanelCellBorderStyle.None
            TLPobj.RowStyles.Clear()
            TLPobj.ColumnStyles.Clear()
            For I = 0 To rows - 1
                TLPobj.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, RowHight))
                ' CellBorderStyle None counts as 0, so 5 rows of 80 give a height of 2 + 400 =
                ' 402.
                StratupH = StratupH + (RowHight + TLPobj.CellBorderStyle)
            Next
            For J = 0 To cols - 1
                TLPobj.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, ColWidth))
                StratupW = StratupW + (ColWidth + TLPobj.CellBorderStyle)
            Next

        End If




        GoodsSQL = "SELECT count(*) FROM " & SELTabname & SELTabwhere
        totalcount = objMysql.query_mysql(GoodsSQL, "one", MsgBoxResult.No)
        ' For example, 70 matching rows give ceiling(70/32) = 3 pages, and zero rows still give
        ' one page.
        Maxpage = CSng(Math.Ceiling(totalcount / PageRows))
        If Maxpage = 0 Then Maxpage = 1

        btn_end.tag = Maxpage

        ' A requested page outside 2..Maxpage falls back to page 1; page 3 starts at offset 64.
        If Page > 1 And Page <= Maxpage Then
            StartNum = (Page - 1) * PageRows
        Else
            Page = 1
            StartNum = 0
        End If
        GoodsSQL = "SELECT * FROM " & SELTabname & SELTabwhere & " ORDER BY gs_id " & " LIMIT " & StartNum & "," & PageRows
        GSData = objMysql.query_mysql(GoodsSQL, "all", MsgBoxResult.No)
        ColorKey = Val(FillMode)
        ' FillMode -2 colors each panel by its position, any value of 0 or more gives every panel
        ' that single color, and other values keep the default color.
        Select Case ColorKey
            Case -2
                ColorMode = 1
            Case Is > -1
                BackColor = MyColorData(FillMode)
                ColorMode = 2
            Case Else
                ColorMode = 0
        End Select
        BtnNum = 0
        LineHight = Int(RowHight / 3)
        FixPos = New System.Drawing.Point(1, LineHight * 2)
        For I = 0 To rows - 1
            For J = 0 To cols - 1

                ' Cells past the fetched rows get blank values and so become empty panels with no
                ' labels or tag.
                If BtnNum < GSData.Count Then
                    GSName = GSData(BtnNum)("gs_name")
                    ItemSn = GSData(BtnNum)("gs_sn")
                    PriceStr = GSData(BtnNum)("gs_price0")
                Else

                    GSName = ""
                    ItemSn = 0
                    PriceStr = ""

                End If
                BtnNum = BtnNum + 1
                TpanelName = "btn" & BtnNum
                ' On a refresh, the same-named panel from the previous call is disposed before its
                ' replacement goes into the same cell, which assumes rows and cols match the first
                ' call.
                If CallCount > 0 Then
                    TLPobj.Controls.Item(TpanelName).Dispose()
                End If

                tpanel = New System.Windows.Forms.Panel
                tpanel.Name = TpanelName
                tpanel.Width = ColWidth
                tpanel.Height = RowHight
                tpanel.Margin = btnPadding
                If ColorMode = 2 Then
                    tpanel.BackColor = BackColor
                ElseIf ColorMode = 1 Then
                    tpanel.BackColor = MyColorData(BtnNum - 1)
                End If
                ' Only panels with a nonzero item serial get the font, hand cursor, tag and both
                ' labels.
                If Not ItemSn = 0 Then
                    tpanel.Font = btnFont
                    tpanel.Cursor = System.Windows.Forms.Cursors.Hand
                    tpanel.AutoSize = False
                    ' Both labels copy this pipe-joined serial, name and price, so GoodsKbFunc
                    ' gets the item whichever label is clicked.
                    tpanel.Tag = ItemSn & PipeStr & GSName & PipeStr & PriceStr

                    LBLO = New System.Windows.Forms.Label
                    LBLO.Name = TpanelName & "L1"
                    LBLO.Width = tpanel.Width
                    ' The name label takes the top two thirds: a row of 80 gives LineHight 26, a
                    ' name label 52 high, and the price label at y 52.
                    LBLO.Height = LineHight * 2
                    LBLO.AutoSize = False
                    LBLO.AutoEllipsis = True
                    LBLO.Text = GSName
                    LBLO.Tag = tpanel.Tag
                    AddHandler LBLO.Click, AddressOf GoodsKbFunc
                    tpanel.Controls.Add(LBLO)

                    LBLO = New System.Windows.Forms.Label
                    LBLO.Location = FixPos
                    LBLO.Name = TpanelName & "L2"
                    LBLO.Width = tpanel.Width
                    LBLO.Text = "$ " & PriceStr
                    LBLO.Tag = tpanel.Tag
                    AddHandler LBLO.Click, AddressOf GoodsKbFunc
                    tpanel.Controls.Add(LBLO)
                End If


                TLPobj.Controls.Add(tpanel, J, I)


            Next

        Next
        If CallCount = 0 Then
            TLPobj.Size = New System.Drawing.Size(StratupW, StratupH)
        End If

        ' Navigation tags hold the target page. On the first of several pages, previous is
        ' disabled but tagged Maxpage; on the last page, next is disabled and tagged 1.
        If Page = 1 And Page = Maxpage Then
            btn_up.Tag = 0
            btn_np.Tag = 0
            btn_up.Enabled = False
            btn_np.Enabled = False
        ElseIf Page = 1 Then
            btn_up.Tag = Maxpage
            btn_up.Enabled = False
            btn_np.Tag = Page + 1
            btn_np.Enabled = True
        Else
            btn_up.Tag = Page - 1
            btn_up.Enabled = True
            If Page = Maxpage Then
                btn_np.Tag = 1
                btn_np.Enabled = False
            Else
                btn_np.Tag = Page + 1
                btn_np.Enabled = True
            End If
        End If
        ' Incremented after building, so the next call takes the refresh path.
        CallCount = CallCount + 1
        GS_SetData("Page") = Page
        RunPosKeyFunc("ChgFocus")

        Return ""

    End Function


End Class
