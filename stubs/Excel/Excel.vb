' Stand-in for Excel: Excel is a host program that cannot be had here, so this small assembly
' takes its place for ToExcel. It has only the members ToExcel calls, and Workbook.SaveAs writes
' the cells as tab-separated text (one line per row) instead of a real workbook.
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application
    Public DisplayAlerts As Boolean = True
    Public ReadOnly Workbooks As New Workbooks()

    Public Function Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Return New Range(Nothing, RowIndex, ColumnIndex, RowIndex, ColumnIndex)
    End Function

    Public Function Transpose(ByVal Arg1 As Array) As Object
        Dim r0 = Arg1.GetLowerBound(0), c0 = Arg1.GetLowerBound(1)
        Dim t(Arg1.GetLength(1) - 1, Arg1.GetLength(0) - 1) As Object
        For i = 0 To Arg1.GetLength(0) - 1
            For j = 0 To Arg1.GetLength(1) - 1
                t(j, i) = Arg1.GetValue(r0 + i, c0 + j)
            Next
        Next
        Return t
    End Function

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook()
    End Function
End Class

Public Class Workbook
    Private ReadOnly sheetList As New List(Of Worksheet) From {New Worksheet()}

    Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
        Get
            Return sheetList(Index - 1)
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String, ByVal FileFormat As Object)
        Dim sheet = sheetList(0)
        Dim maxRow = 0, maxCol = 0
        For Each k In sheet.CellText.Keys
            maxRow = Math.Max(maxRow, k.Item1)
            maxCol = Math.Max(maxCol, k.Item2)
        Next
        Dim lines As New List(Of String)
        For r = 1 To maxRow
            Dim fields As New List(Of String)
            For c = 1 To maxCol
                Dim s As String = ""
                sheet.CellText.TryGetValue(Tuple.Create(r, c), s)
                fields.Add(s)
            Next
            lines.Add(String.Join(vbTab, fields))
        Next
        IO.File.WriteAllLines(Filename, lines)
    End Sub

    Public Sub Close()
    End Sub
End Class

Public Class Worksheet
    ' Only cells holding text are kept, keyed by (row, column) from 1.
    Friend ReadOnly CellText As New Dictionary(Of Tuple(Of Integer, Integer), String)

    Public Function Range(ByVal Cell1 As Range, ByVal Cell2 As Range) As Range
        Return New Range(Me, Math.Min(Cell1.Row, Cell2.Row), Math.Min(Cell1.Column, Cell2.Column),
                         Math.Max(Cell1.Row, Cell2.Row), Math.Max(Cell1.Column, Cell2.Column))
    End Function
End Class

Public Class Range
    Private ReadOnly sheet As Worksheet
    Public ReadOnly Row As Integer, Column As Integer, LastRow As Integer, LastColumn As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
        Me.sheet = sheet
        Me.Row = row
        Me.Column = column
        Me.LastRow = lastRow
        Me.LastColumn = lastColumn
    End Sub

    ' Takes a 2-D array; the range's cells are filled from it row by row, the rest of the array is ignored.
    Public WriteOnly Property Value As Object
        Set(ByVal v As Object)
            Dim a As Array = v
            Dim rows = Math.Min(LastRow - Row + 1, a.GetLength(0))
            Dim cols = Math.Min(LastColumn - Column + 1, a.GetLength(1))
            For i = 0 To rows - 1
                For j = 0 To cols - 1
                    Dim key = Tuple.Create(Row + i, Column + j)
                    Dim s = CStr(a.GetValue(a.GetLowerBound(0) + i, a.GetLowerBound(1) + j))
                    If s = "" Then
                        sheet.CellText.Remove(key)
                    Else
                        sheet.CellText(key) = s
                    End If
                Next
            Next
        End Set
    End Property
End Class
