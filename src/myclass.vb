' Keeps an in-memory copy of the rows of the "myconfig" table in a dictionary keyed by each row's
' id, loaded in full when the object is constructed. get_config reads only the cache, reget_config
' refreshes it from the database, and replace_config writes a row with REPLACE INTO and then
' caches it.
Imports MySql.Data.MySqlClient
Public Class MyChkbItem
  Public text, value As String
  Public Sub New(ByVal v As String, ByVal t As String)
    value = v : text = t
  End Sub
  Public Overrides Function ToString() As String
    Return text
  End Function
End Class
Public Class _PelratecConfig
  Dim Data As New System.Collections.Generic.Dictionary(Of String, Object)
  Dim ConfigTab As Object = "myconfig"
  Public Sub New()
    reget_config("", "")
  End Sub
  Public Function get_config(ByVal KeyStr, ByVal Col)
    Dim ret_ As Object = Nothing
    Try
      ret_ = Data(KeyStr)
      ' A blank Col returns the whole row; a missing key or column raises an error that is
      ' swallowed, so the result is Nothing.
      If Trim(Col) <> "" Then ret_ = ret_(Col)
    Catch ex As Exception
    End Try
    Return ret_
  End Function
  Public Function reget_config(ByVal KeyStr, ByVal Col)
    reget_config = Nothing
    Dim sql_ As Object = "SELECT * FROM " & ConfigTab
    If KeyStr <> "" Then sql_ &= " WHERE id=trim('" & SqlText(KeyStr) & "')"
    Dim rsTmp = objMysql.query_mysql(sql_, "all", MsgBoxResult.No)
    For Each cr In rsTmp
      Dim KeyX = cr.value
      ' Rows are keyed by their id column, so reloading overwrites earlier entries with the same
      ' id.
      Data(KeyX("id")) = KeyX
      reget_config = True
    Next
    If KeyStr <> "" Then
      reget_config = get_config(KeyStr, Col)
    End If
  End Function

  Public Function replace_config(ByVal DatObj)
    Dim KeyX As Object, sql_ As Object = ""
    Try
      KeyX = Trim(DatObj("id"))
    Catch ex As Exception
      MsgBox(_LANGDATA("PARERR")) : Return Nothing
    End Try
    For Each dX In DatObj
      ' Each lowercased key becomes a column, e.g. {id:"a", Val:"x"} gives
      ' "id=trim('a'),val=trim('x'),", and the trailing comma is cut below.
      sql_ &= LCase(dX.key) & "=trim('" & SqlText(dX.value) & "'),"
    Next
    sql_ = Trim(sql_)
    If sql_ <> "" Then
      sql_ = " REPLACE INTO " & ConfigTab & " SET " & Mid(sql_, 1, Len(sql_) - 1)
      objMysql.query_mysql(sql_, "", MsgBoxResult.No)
      replace_config = True
      Data(KeyX) = DatObj
    End If

  End Function

  Public Function TmpTo_config(ByVal keystr, ByVal value)
    Dim KeyX = Trim(keystr)
    ' Changes only the cache, not the table; a later reget_config that returns this id replaces
    ' the value.
    Data(KeyX) = value
    Return Nothing
  End Function

  Private Function SqlText(ByVal v) As String
    If v Is Nothing OrElse IsDBNull(v) Then Return ""
    Return MySqlHelper.EscapeString(CStr(v))
  End Function
End Class
