Imports MySql.Data.MySqlClient

Public Class _PelratecMysql
    ''' <summary>
    ''' The one connection that every query_mysql call uses; conn_mysql replaces it and
    ''' Dispose_mysql disposes it.
    ''' </summary>
    Dim conn As MySqlConnection

    '依設定檔 [DB] 連線
    Public Function conn_mysql(ByVal mode)
        ' Every setting is read from the [DB] section through oIniInfo, so a rewritten file takes
        ' effect on the next call.
        Dim cs As New MySqlConnectionStringBuilder
        cs.Server = oIniInfo.GetIniValue("DB", "SERVER")
        cs.Port = Val(oIniInfo.GetIniValue("DB", "PORT"))
        cs.Database = oIniInfo.GetIniValue("DB", "DATABASE")
        cs.UserID = oIniInfo.GetIniValue("DB", "USER")
        cs.Password = oIniInfo.GetIniValue("DB", "PASSWORD")
        cs.CharacterSet = "utf8"
        cs.SslMode = MySqlSslMode.Disabled
        conn = New MySqlConnection(cs.ConnectionString)
        Try
            ' A failed open is only shown, not rethrown, so later queries fail and are handled in
            ' their own Catch.
            conn.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return ""
    End Function

    Public Function Dispose_mysql()
        If conn IsNot Nothing Then conn.Dispose()
        Return ""
    End Function

    ' mode "all": rows numbered from 0, each a column name to value dictionary (NULL is Nothing);
    ' "one": first column of the first row ("" when none); "Adapter": a data adapter; "": runs the statement (0 = done).
    ' ErrMode Yes hands an error back to the caller, No shows it.
    Public Function query_mysql(ByVal sql As Object, ByVal mode As Object, ByVal ErrMode As Object, Optional ByVal SqlParams As Dictionary(Of String, Object) = Nothing)
        ' Each SqlParams key is bound as a parameter name used in the statement text.
        Dim cmd As New MySqlCommand(sql, conn)
        If SqlParams IsNot Nothing Then
            For Each p In SqlParams
                cmd.Parameters.AddWithValue(p.Key, p.Value)
            Next
        End If
        Dim rs As New Dictionary(Of Integer, Dictionary(Of String, Object))
        Try
            Select Case mode
                Case "all"
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                            For i = 0 To dr.FieldCount - 1
                                row(dr.GetName(i)) = If(dr.IsDBNull(i), Nothing, dr.GetValue(i))
                            Next
                            ' Keys follow rs.Count, so rows are numbered 0, 1, 2 in the order they
                            ' are read.
                            rs.Add(rs.Count, row)
                        End While
                    End Using
                    Return rs
                Case "one"
                    Dim v = cmd.ExecuteScalar()
                    ' A NULL value and an empty result both come back as "".
                    If v Is Nothing OrElse IsDBNull(v) Then Return ""
                    Return CStr(v)
                Case "Adapter"
                    Return New MySqlDataAdapter(cmd)
                Case Else
                    cmd.ExecuteNonQuery()
                    Return 0
            End Select
        Catch ex As Exception
            ' With ErrMode Yes the Exception object itself is returned, so callers must test the
            ' result's type before using it as data.
            If ErrMode = MsgBoxResult.Yes Then Return ex
            MsgBox(ex.Message)
        End Try
        ' After a shown error, "all" still returns the rows read so far, possibly none; the other
        ' modes give "".
        If mode = "all" Then Return rs
        Return ""
    End Function
End Class
