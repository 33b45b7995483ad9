' Builds a paged grid of category buttons inside a TableLayoutPanel from rows of the
' goods_cat_main table. SetupPanel_GC reads its layout and paging options from a keyed object and
' sizes the panel on its first call. On every call it fetches one page of up to 12 rows and
' replaces the grid's buttons. Static CallCount, Maxpage and totalcount carry the first call's row
' count and page count into later calls, so the first call must supply the table size and panel.
' It also sets the paging buttons' Tags and Enabled state and stores the page in GS_SetData, while
' setGC fills GC_SetData with a 3x4, 420x200 layout and makes that first call.
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    '**********************  發票機(清單) Start  **********************
    Public Function SetupPanel_GC(VarObj As Object) As Object
        Dim cellbutton As Button
        Dim TLPobj = VarObj("TLPobj")
        Dim tblsize As Object = VarObj("tableSize")
        Dim tblrow As Object = VarObj("rows")
        Dim tblcolumn As Object = VarObj("cols")
        Dim fillmode = VarObj("FillMode")
        Dim Page As Object = Val(VarObj("Page"))
        ' These statics persist across calls; a CallCount of 0 means the panel is still unsized,
        ' so styles, the total row count and Maxpage are computed only then and reused afterwards.
        Static CallCount As Object = 0
        Static Maxpage As Object
        Static totalcount As Object
        Dim GCData, Sql As Object
        Dim ColorKey, ColorMode As Object
        Dim btncolor As Object = Nothing
        ' Each cell is the panel size split evenly and floored, e.g. 200/3 gives 66 and 420/4
        ' gives 105.
        Dim hegihtsize As Object = CSng(Math.Floor(tblsize.Height / tblrow))
        Dim widthsize As Object = CSng(Math.Floor(tblsize.Width / tblcolumn))
        Dim PageRows As Object = 12
        Dim SELTabname, SELTabwhere As Object
        Dim StartNum As Integer

        SELTabname = "goods_cat_main"
        SELTabwhere = ""

        ' Totals start at 2, and each row or column then adds its size plus the CellBorderStyle
        ' value, which is 0 for None.
        Dim rallwidth As Single = 2
        Dim rallheight As Single = 2

        If CallCount = 0 Then
            '*****設定TLP控件資料*****
            With TLPobj
                .RowCount = tblrow
                .ColumnCount = tblcolumn
                .CellBorderStyle = TableLayoutPanelCellBorderStyle.None
                .RowStyles.Clear()
                .ColumnStyles.Clear()

                For i As Integer = 0 To tblrow - 1
                    .RowStyles.Add(New RowStyle(SizeType.Absolute, hegihtsize))
                    rallheight += hegihtsize + .CellBorderStyle
                Next
                For j As Integer = 0 To tblcolumn - 1
                    .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, widthsize))
                    rallwidth += widthsize + .CellBorderStyle
                Next
            End With

            '*****取總筆數*****
            Sql = "SELECT count(*) FROM " & SELTabname & SELTabwhere
            totalcount = objMysql.query_mysql(Sql, "one", MsgBoxResult.No)
            ' The page count rounds up, e.g. 25 rows / 12 gives 3 pages, and an empty table still
            ' yields one page.
            Maxpage = CSng(Math.Ceiling(totalcount / PageRows))
            If Maxpage = 0 Then Maxpage = 1
        End If

        ' Any page outside 2..Maxpage, including 0 from a non-numeric Val, falls back to page 1.
        If Page > 1 And Page <= Maxpage Then
            StartNum = (Page - 1) * PageRows
        Else
            Page = 1
            StartNum = 0
        End If

        '*****取資料庫資料*****
        Sql = "SELECT * FROM " & SELTabname & SELTabwhere & " ORDER BY ca_idx " & " LIMIT " & StartNum & "," & PageRows
        GCData = objMysql.query_mysql(Sql, "all", MsgBoxResult.No)
        ColorKey = Val(fillmode)
        ' With FillMode -2, each button takes the palette color at its own cell index. Values
        ' above -1 give every button that one palette entry, and anything else leaves the default
        ' color.
        Select Case ColorKey
            Case -2
                ColorMode = 1 '全白
            Case Is > -1
                btncolor = MyColorData(fillmode)
                ColorMode = 2
            Case Else
                ColorMode = 0 '依設定資料
        End Select
        Dim xi As Object = 0
        For yi As Integer = 0 To tblrow - 1
            For xj As Integer = 0 To tblcolumn - 1
                Dim btntext As Object = ""
                Dim btnid As Object = 0
                ' Cells past the fetched rows keep empty text and id 0, so they become blank
                ' buttons with no click handler.
                If xi < GCData.Count Then
                    btntext = GCData(xi)("ca_name")
                    btnid = GCData(xi)("ca_sn")
                End If
                xi += 1

                ' Names run from btn1 in row-major order, so a later call can find and dispose the
                ' button for the same cell before adding its replacement.
                Dim Btnstr As Object = "btn" & xi
                If CallCount > 0 Then
                    TLPobj.Controls.Item(Btnstr).Dispose()
                End If
                cellbutton = New Button
                cellbutton.Name = Btnstr
                cellbutton.Width = widthsize
                cellbutton.Height = hegihtsize
                cellbutton.Margin = New Padding(1, 1, 1, 1)

                Select Case ColorMode
                    Case 2
                        cellbutton.BackColor = btncolor
                    Case 1
                        cellbutton.BackColor = MyColorData(xi - 1)
                End Select

                If btnid > 0 Then
                    '資料庫有資料
                    cellbutton.AutoSize = False
                    cellbutton.AutoEllipsis = True      '蓋刪節符號
                    cellbutton.Cursor = Cursors.Hand
                    cellbutton.Text = btntext
                    ' The Tag joins the category sn, PipeStr and the zero-based cell index, for
                    ' ClassKbFunc to read.
                    cellbutton.Tag = btnid & PipeStr & xi - 1
                    AddHandler cellbutton.Click, AddressOf ClassKbFunc
                    ' Only while the title label is empty does the first category with data become
                    ' the title, with its sn stored in GS_SetData("SN").
                    If Label_gc_title.Text = "" Then
                        Label_gc_title.Text = btntext
                        GS_SetData("SN") = btnid
                    End If
                End If
                TLPobj.Controls.Add(cellbutton, xj, yi)
            Next xj
        Next yi

        If CallCount = 0 Then
            TLPobj.Size = New Size(rallwidth, rallheight)
        End If

        ' With one page, both paging buttons are disabled. Otherwise, up gets Page-1 and next gets
        ' Page+1, and at either end the disabled button's Tag holds the last or first page.
        If Page = 1 And Page = Maxpage Then
            Button_gc_up.Tag = 0
            Button_gc_np.Tag = 0
            Button_gc_up.Enabled = False
            Button_gc_np.Enabled = False
        Else
            If Page = 1 Then
                Button_gc_up.Tag = Maxpage   '最後一頁
                Button_gc_np.Tag = Page + 1
                Button_gc_up.Enabled = False
                Button_gc_np.Enabled = True
            Else
                Button_gc_up.Tag = Page - 1
                Button_gc_up.Enabled = True
                If Page = Maxpage Then
                    Button_gc_np.Tag = 1    '第一頁
                    Button_gc_np.Enabled = False
                Else
                    Button_gc_np.Tag = Page + 1
                    Button_gc_np.Enabled = True
                End If
            End If
        End If

        ' The count is raised only after the grid is built, so the next call disposes these
        ' buttons instead of sizing the panel again.
        CallCount += 1
        GS_SetData("Page") = Page
        RunPosKeyFunc("ChgFocus")
        Return ""
    End Function

    Private Sub setGC()  '測試
        Dim tblsize As New Size(420, 200)
        Dim tblrows As Integer = 3
        Dim tblcols As Integer = 4

        Module_other.SetMyColorData(MyColorData, 0)
        GC_SetData.Add("tableSize", tblsize)
        GC_SetData.Add("rows", tblrows)
        GC_SetData.Add("cols", tblcols)
        ' -2 selects the per-cell palette colors that were just filled into MyColorData.
        GC_SetData.Add("FillMode", -2)
        GC_SetData.Add("TLPobj", TableLayoutPanel_gc)
        GC_SetData.Add("Page", 1)
        SetupPanel_GC(GC_SetData)

    End Sub

    '**********************  發票機(清單) End  **********************

End Class
