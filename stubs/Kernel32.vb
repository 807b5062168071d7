' Stand-in for kernel32's GetPrivateProfileStringA and WritePrivateProfileStringA,
' Windows DLL functions that Mono doesn't have: reads and writes the INI file itself.
Module Kernel32

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = lpDefault
        ' A missing file throws FileNotFoundException here, whereas Windows'
        ' GetPrivateProfileString returns the default.
        Dim lines() As String = IO.File.ReadAllLines(lpFileName)
        Dim i As Integer = FindKey(lines, lpApplicationName, lpKeyName)
        If i >= 0 Then value = lines(i).Substring(lines(i).IndexOf("=") + 1).Trim
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value & Chr(0)
        Return value.Length
    End Function

    Public Function WritePrivateProfileString(ByVal AppName As String, ByVal KeyName As String, ByVal keydefault As String, ByVal FileName As String) As Integer
        Dim lines As New List(Of String)
        If IO.File.Exists(FileName) Then lines.AddRange(IO.File.ReadAllLines(FileName))
        Dim i As Integer = FindKey(lines.ToArray, AppName, KeyName)
        If i >= 0 Then
            ' A Nothing keydefault writes Key= here, whereas Windows deletes the key.
            lines(i) = KeyName & "=" & keydefault
        Else
            i = FindSection(lines.ToArray, AppName)
            If i < 0 Then
                lines.Add("[" & AppName & "]")
                i = lines.Count
            Else
                i = i + 1
                While i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[")
                    i = i + 1
                End While
            End If
            lines.Insert(i, KeyName & "=" & keydefault)
        End If
        IO.File.WriteAllLines(FileName, lines.ToArray)
        Return 1
    End Function

    ' The line of [Section]; -1 when the file has no such section.
    Private Function FindSection(ByVal lines() As String, ByVal Section As String) As Integer
        For i As Integer = 0 To lines.Length - 1
            If String.Equals(lines(i).Trim, "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' The line of Key= within [Section]; -1 when it isn't there.
    Private Function FindKey(ByVal lines() As String, ByVal Section As String, ByVal Key As String) As Integer
        Dim i As Integer = FindSection(lines, Section)
        If i < 0 Then Return -1
        For i = i + 1 To lines.Length - 1
            If lines(i).Trim.StartsWith("[") Then Exit For
            If lines(i).Contains("=") AndAlso String.Equals(lines(i).Substring(0, lines(i).IndexOf("=")).Trim, Key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Module
