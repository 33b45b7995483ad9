Imports Microsoft.Office.Interop

''' <summary>
''' Exports sell-report records to an .xls file that the user picks. On load, the form copies the
''' filter, table name and record count from Form_SELLREPORT. It then asks for a file name, builds a
''' string grid with update_list, and passes that grid to CreateExecl, which writes it through Excel
''' automation. The form closes itself whether or not a file was saved.
''' </summary>
Public Class ToExcel
    Public now_Total_Rec = Form_SELLREPORT.now_Total_Rec
    Public now_Where As String = Form_SELLREPORT.now_Where
    Public MySubWhere = Form_SELLREPORT.MySubWhere
    ''' <summary>
    ''' The LIMIT row count equals the report's total, so the export fetches every matching record
    ''' at once rather than a page.
    ''' </summary>
    Public list_PageRec = now_Total_Rec
    Public now_tab = Form_SELLREPORT.now_tab
Sub New()

    ' 此為設計工具所需的呼叫。
    InitializeComponent()

End Sub
    Private Sub ToExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dlg As New SaveFileDialog()
        dlg.FileName = ""
        dlg.Filter = "Excel 活頁簿 |*.xls"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim myarray = update_list(1)
            CreateExecl(dlg, myarray)
            GC.Collect()
        End If
        Me.Close()
    End Sub
    Function CreateExecl(ByVal infoObj As SaveFileDialog, ByVal DataArray As Array)
        Dim xlApp As New Excel.Application()   '創建Excel對象
        Dim intRet = 0
        Dim xIndex, yIndex As Long
        Dim xlW As Excel.Workbook
        Dim xlS As Excel.Worksheet
        Dim xlR As Excel.Range
        Dim xlBookName
        ' When Err is set, Excel is started late-bound instead, and intRet = 1 records that path
        ' for the Quit check below.
        If Err.Number Then 'xlApp對象沒有創建成功
            Err.Clear()
            xlApp = CreateObject("Excel.Application", "")
            If Err.Number() Then
                MsgBox("電腦沒有安裝Excel")
                Return ""
            Else
                intRet = 1
            End If
        End If
        Err.Clear()
        xlApp.DisplayAlerts = False
        xlW = xlApp.Workbooks.Add()   '創建工作簿（WorkBook：就是Excel文件主體本身）
        xlS = xlW.Sheets(1)   '創建工作表（即Excel的一頁表格）
        '將行數、列數轉換為xlsheet能夠識別的參數
        xIndex = UBound(DataArray, 1) + 1
        ' The grid's first dimension is columns and its second is rows. For example, 3 headers and
        ' 5 records give a 0..3 by 0..6 array, so the range spans rows 1..6 and columns 1..4.
        yIndex = UBound(DataArray, 2)
        '調轉一下數組，符合我們Excel的習慣
        '把數組填充到表格中
        xlR = xlS.Range(xlApp.Cells(1, 1), xlApp.Cells(yIndex, xIndex))
        ' Transpose turns the column-first grid into Excel's row-first layout before the one-shot
        ' assignment.
        xlR.Value = xlApp.Transpose(DataArray)
        xlBookName = infoObj.FileName
        xlW.SaveAs(xlBookName, 56)   '56 = xlExcel8, the Excel 97-2003 workbook (.xls) that the dialog offers
        xlW.Close()
        If intRet <> 1 Then xlApp.Quit()    '如果xlApp對象是創建的，就關閉它
        xlApp.DisplayAlerts = True

        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
        Catch ex As ArgumentException   'Mono 沒有 COM: Excel 替身不是 COM 物件, 檔案已寫好
        End Try
        xlApp = Nothing
        Return ""
    End Function
    Function update_list(ByVal page)
        Dim list_name = Form_SELLREPORT.DGVHeaderInfo
        Dim no, i
        Dim mylist(,) As String
        Dim sell_obj As Object

        Dim founded
        Dim list_obj, c
        Dim MyStartRec, MySQL
        Dim MyindexRec As Integer
        Dim MyWhere
        MyStartRec = list_PageRec
        If MySubWhere = "" Then
            MyWhere = now_Where
        Else
            MyWhere = now_Where & MySubWhere
        End If
        MyindexRec = 0
        ' The WHERE text is appended verbatim, and rows are joined to cust only to add ct_name.
        MySQL = "SELECT a.*,b.ct_name FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & MyWhere & " ORDER BY om_no " & " LIMIT " & MyindexRec & "," & MyStartRec
        founded = objMysql.query_mysql(MySQL, "all", MsgBoxResult.No)
        ' Row 0 holds the headers and rows 1..n hold the records.
        ReDim mylist(list_name.count, founded.count + 1)
        '設定標頭
        no = 0
        For Each i In list_name
            mylist(no, 0) = i.value
            no = no + 1
        Next
        '設定紀錄
        no = 1
        For Each list_obj In founded
            sell_obj = list_obj.value
            i = 0
            For Each c In list_name
                ' Each cell is looked up by the header's key, so column order follows
                ' DGVHeaderInfo.
                mylist(i, no) = sell_obj(c.key)
                i = i + 1
            Next
            no = no + 1

        Next
        Return mylist
    End Function
End Class
