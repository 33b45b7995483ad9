Public Class _PelratecUtil

    Public Function SetLang(ByVal mode)
        Dim intLang, tmpStr, tmpArr
        ' Stored value 2 means English, 1 Chinese (cn) and anything else, including a missing key,
        ' falls back to tw.
        intLang = Val(oIniInfo.GetIniValue("VER", "LANG"))

        If mode = "init" Then
            Select Case intLang
                Case 2
                    Call GetLangInfo(".\lang\en.lng")
                Case 1
                    Call GetLangInfo(".\lang\cn.lng")
                Case Else
                    Call GetLangInfo(".\lang\tw.lng")
            End Select
        ElseIf mode = "write" Then
            If Form_sys.RadioButton_en.Checked = True Then
                intLang = 2
            ElseIf Form_sys.RadioButton_cn.Checked = True Then
                intLang = 1
            Else
                intLang = 0
            End If
            Call oIniInfo.MdiIniValue("VER", "LANG", intLang)
        Else
            Select Case intLang
                Case 2
                    Form_sys.RadioButton_en.Checked = True
                Case 1
                    Form_sys.RadioButton_cn.Checked = True
                Case Else
                    Form_sys.RadioButton_tw.Checked = True
            End Select
        End If

        Return ""
    End Function

    Public Function SetPostArea()
        Dim tmpStr, records, row, records2, row2, str
        Dim n1 As Integer = 0, n2 As Integer = 0
        Dim struFielName

        '-- get narrow area --
        tmpStr = "SELECT * FROM post_a1 ORDER BY p1_sn "
        records = objMysql.query_mysql(tmpStr, "all", MsgBoxResult.No)
        ' PostA1 is filled from index 1, in p1_sn order.
        For Each row In records
            n1 += 1
            struFielName = row.value
            PostA1(n1) = struFielName("p1_name")

            '-- get brod area --
            n2 = 0
            tmpStr = "SELECT * FROM post_a2 WHERE p1_sn=" & struFielName("p1_sn") & " ORDER BY p1_sn "
            records2 = objMysql.query_mysql(tmpStr, "all", MsgBoxResult.No)
            str = New Dictionary(Of String, String)
            For Each row2 In records2
                n2 += 1
                str.add(n2, row2.value("p2_name"))
            Next
            ' Each narrow area's sub-areas are keyed by its name, numbered from 1.
            PostA2.Add(PostA1(n1), str)
        Next

        Return ""
    End Function

    Public Function MyCloseDataGridViewSort(ByVal DGVobj As DataGridView, ByVal SetInfo As Object)
        DGVobj.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        Dim records, colNum, i, mode
        Dim j = DGVobj.Columns.Count
        mode = DataGridViewColumnSortMode.NotSortable
        DGVobj.MultiSelect = False

        For i = 0 To j - 1
            DGVobj.Columns.Item(i).SortMode = mode
        Next i

        Return ""
    End Function

    Public Function ChkSpcGoods(ByVal gs_sn, ByVal str)
        ' A negative goods number marks special goods, whose name comes from the language table
        ' using str as the key.
        If gs_sn < 0 Then
            ChkSpcGoods = _LANGDATA(str)
        ElseIf str Is Nothing Then
            ChkSpcGoods = _LANGDATA("NOTFOUND")
        Else
            ChkSpcGoods = str
        End If
    End Function

    'My_cod64V3(str,"encode")
    Public Function my_cod64V3(ByVal str, ByVal cmd)
        Dim Code_type1, Code_type2, emp_str, d, tmpStr, repStr, repL, cntA, cntB, row
        Static replacements As New Dictionary(Of String, String)
        Code_type2 = Nothing
        ' The table is filled on the first call only and kept for later calls.
        If replacements.Count = 0 Then
            replacements("+") = "@"
            replacements("-") = "~"
            replacements("=") = ":"
        End If

        ' Blank or all-space input returns Nothing in both directions.
        If Trim(str) = "" Then
            my_cod64V3 = Code_type2
            Exit Function
        End If

        Code_type1 = "utf-8"
        d = "decode"
        If cmd = d Then
            '----------------------------------------------
            'decode v3: 20160106
            'convert keycode to string ex. "xzxzxzxz" => "aaa"

            Try
                '-- get keycode --
                tmpStr = Trim(str)
                ' The last two characters give how many leading characters hold the byte count.
                repStr = Right(str, 2)
                tmpStr = Left(tmpStr, Len(tmpStr) - 2)

                '-- get original string length --
                repStr = Convert.ToInt32(repStr, 10)
                repL = Left(str, repStr)
                cntA = Convert.ToInt32(repL, 16)
                tmpStr = Mid(tmpStr, Len(repL) + 1)
                cntB = Text.Encoding.GetEncoding(Code_type1).GetBytes(tmpStr).length
            Catch ex As Exception
                my_cod64V3 = Code_type2
                Exit Function
            End Try

            ' A count that does not match the remaining text rejects the input as Nothing rather
            ' than decoding a truncated string.
            If cntA <> cntB Then
                my_cod64V3 = Code_type2
                Exit Function
            End If

            '-- convert to original string --
            For Each row In replacements
                ' Swaps are undone before reversing back, since each swap maps one character to
                ' one character.
                tmpStr = Replace(tmpStr, row.value, row.key)
            Next row
            Code_type2 = DecodeBase64(Code_type1, StrReverse(tmpStr))
        Else
            '----------------------------------------------
            'encode v3: 20160106
            'convert string to keycode ex. "aaa" => "xzxzxzxz"

            '-- get string lendth --
            tmpStr = EncodeBase64(Code_type1, Trim(str))
            cntB = Text.Encoding.GetEncoding(Code_type1).GetBytes(tmpStr).length
            repL = Hex(cntB)
            repStr = Convert.ToString(Len(repL), 16).PadLeft(2, "0")

            '-- convert to keycode --
            For Each row In replacements
                tmpStr = Replace(tmpStr, row.key, row.value)
            Next row
            Code_type2 = repL & StrReverse(tmpStr) & repStr
        End If

        my_cod64V3 = Code_type2
        Exit Function
    End Function

    Public Function EncodeBase64(ByVal code_type As String, ByVal code As String) As String
        Dim strRet As String = ""
        '將字串編碼為 Base64 字串  
        Try
            Dim bytEncode() As Byte = System.Text.Encoding.GetEncoding(code_type).GetBytes(code)
            strRet = Convert.ToBase64String(bytEncode)
        Catch
            ' On failure the input comes back unchanged, so callers cannot tell a failure from a
            ' result.
            strRet = code
        End Try
        Return strRet
    End Function

    Public Function DecodeBase64(ByVal code_type As String, ByVal code As String) As String
        Dim strRet As String = ""
        '將 Base64 字串解碼為一般字串  
        Try
            Dim bytDecode() As Byte = Convert.FromBase64String(code)
            strRet = System.Text.Encoding.GetEncoding(code_type).GetString(bytDecode)
        Catch
            ' An invalid Base64 string is returned as given instead of raising.
            strRet = code
        End Try
        Return strRet
    End Function

    'Draw a control onto the print page
    Public Function MyDraw(ByVal obj As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim RectF = New RectangleF(obj.Location.X, obj.Location.Y, obj.Width, obj.Height)
        Dim Boun = obj.Bounds
        Dim bmp As Bitmap

        '控件區
        If TypeOf obj Is Windows.Forms.Panel Then
            Dim printctl As New Panel()
            printctl = obj
            bmp = New Bitmap(printctl.Width, printctl.Height)
            obj.DrawToBitmap(bmp, New Rectangle(0, 0, printctl.Width, printctl.Height))
            e.Graphics.DrawImage(bmp, Boun.left, Boun.top)
            MyDrawChildren(printctl, e.Graphics, Boun.left, Boun.top)
        ElseIf TypeOf obj Is Windows.Forms.GroupBox Then
            Dim printctl As New GroupBox()
            printctl = obj
            bmp = New Bitmap(printctl.Width, printctl.Height)
            obj.DrawToBitmap(bmp, New Rectangle(0, 0, printctl.Width, printctl.Height))
            e.Graphics.DrawImage(bmp, Boun.left, Boun.top)
            MyDrawChildren(printctl, e.Graphics, Boun.left, Boun.top)
        Else
            Dim strFormat As StringFormat
            strFormat = New StringFormat(StringFormatFlags.LineLimit)

            e.Graphics.DrawString(obj.Text, obj.Font, New SolidBrush(obj.ForeColor), Boun)
        End If

        Return ""
    End Function

    'Mono's DrawToBitmap paints a control without its child controls: each child goes into its own bitmap at its place
    Private Sub MyDrawChildren(ByVal obj As Control, ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer)
        For Each child As Control In obj.Controls
            If child.Visible Then
                Dim bmp As New Bitmap(child.Width, child.Height)
                child.DrawToBitmap(bmp, New Rectangle(0, 0, child.Width, child.Height))
                g.DrawImage(bmp, x + child.Left, y + child.Top)
                MyDrawChildren(child, g, x + child.Left, y + child.Top)
            End If
        Next
    End Sub

End Class
