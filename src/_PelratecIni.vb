''' <summary>
''' Reads and writes key=value lines grouped under [section] headers in a text file resolved against
''' the working directory. Sections and keys match case-insensitively, and KeyOf gives both methods
''' the trimmed text before the first "=", so a line without one never matches a key. A missing
''' file, section or key reads as "", and each write rewrites the whole file.
''' </summary>
Public Class _PelratecIni
    Public IniFile As String = "belrefen.ini"

    Public Function GetIniValue(ByVal section, ByVal key) As String
        Dim InSection = False
        If Not IO.File.Exists(IniFile) Then Return ""
        For Each line In IO.File.ReadAllLines(IniFile)
            If Trim(line).StartsWith("[") Then
                InSection = String.Compare(Trim(line), "[" & section & "]", True) = 0
            ElseIf InSection AndAlso String.Compare(KeyOf(line), key, True) = 0 Then
                ' Everything after the first "=" is returned, trimmed: "PORT = 3307" gives "3307".
                Return Trim(Mid(line, InStr(line, "=") + 1))
            End If
        Next
        Return ""
    End Function

    '寫入(或新增) section 下的 key
    Public Function MdiIniValue(ByVal section, ByVal key, ByVal value)
        Dim lines As New List(Of String)
        If IO.File.Exists(IniFile) Then lines.AddRange(IO.File.ReadAllLines(IniFile))
        ' Stays -1 until the section header is found, then follows the last non-blank line of the
        ' section, so a new key goes after its last entry rather than after blank lines.
        Dim InsertAt = -1
        For i = 0 To lines.Count - 1
            If Trim(lines(i)).StartsWith("[") Then
                If InsertAt >= 0 Then Exit For
                If String.Compare(Trim(lines(i)), "[" & section & "]", True) = 0 Then InsertAt = i + 1
            ElseIf InsertAt >= 0 Then
                If String.Compare(KeyOf(lines(i)), key, True) = 0 Then
                    lines(i) = key & "=" & value
                    IO.File.WriteAllLines(IniFile, lines)
                    Return ""
                End If
                If Trim(lines(i)) <> "" Then InsertAt = i + 1
            End If
        Next
        If InsertAt = -1 Then
            lines.Add("[" & section & "]")
            InsertAt = lines.Count
        End If
        lines.Insert(InsertAt, key & "=" & value)
        IO.File.WriteAllLines(IniFile, lines)
        Return ""
    End Function

    Private Function KeyOf(ByVal line) As String
        If InStr(line, "=") = 0 Then Return ""
        Return Trim(Left(line, InStr(line, "=") - 1))
    End Function
End Class
