''' <summary>
''' Holds clsSnapITINI, which reads and writes the INI file beside the program. Each public method
''' reads the whole file again, and each write rewrites it whole, so nothing is cached between calls
''' except the path. GetString and WriteString both rely on FindKey. FindKey scans the lines in
''' order, tracks whether the latest header matches the section, and reports both the key's line and
''' where a new key would go. The Boolean methods wrap the string pair, parsing with
''' Boolean.TryParse and writing Boolean.ToString.
''' </summary>
Public Module modShared

    ''' <summary>
    ''' The program's INI settings file, SnapIT.ini beside the program: [Section] lines and
    ''' key=value lines. Section and key names match case-insensitively, as in Windows INI files.
    ''' </summary>
    Public Class clsSnapITINI
        ''' <summary>
        ''' Resolved once from the assembly's own location, so the file is found whatever the
        ''' working directory is.
        ''' </summary>
        Private Shared ReadOnly strFilePath As String = _
            Path.Combine(Path.GetDirectoryName(GetType(clsSnapITINI).Assembly.Location), "SnapIT.ini")

        Public Shared Function GetString(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strDefault As String) As String
            Dim strLines As List(Of String) = ReadLines()
            Dim intKeyLine As Integer = FindKey(strLines, p_strSection, p_strKey, Nothing)

            If intKeyLine < 0 Then
                Return p_strDefault
            End If
            ' The value is everything after the first '=', trimmed, so "Path = C:\a=b" gives
            ' "C:\a=b"; an empty value returns "" rather than the default.
            Return strLines(intKeyLine).Substring(strLines(intKeyLine).IndexOf("=") + 1).Trim
        End Function

        Public Shared Function GetBoolean(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_bDefault As Boolean) As Boolean
            Dim bValue As Boolean

            ' An empty or unparsable value such as "maybe" falls back to the default; TryParse
            ' accepts True or False in any letter case.
            If Boolean.TryParse(GetString(p_strSection, p_strKey, ""), bValue) Then
                Return bValue
            End If
            Return p_bDefault
        End Function

        Public Shared Sub WriteString(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strValue As String)
            Dim strLines As List(Of String) = ReadLines()
            Dim intSectionEnd As Integer
            Dim intKeyLine As Integer = FindKey(strLines, p_strSection, p_strKey, intSectionEnd)
            Dim strLine As String = p_strKey & "=" & p_strValue

            ' There are three cases: replace the existing line, which takes the caller's casing of
            ' the key; insert at the section's end; or append a new section at the end of the
            ' file.
            If intKeyLine >= 0 Then
                strLines(intKeyLine) = strLine
            ElseIf intSectionEnd >= 0 Then
                ' intSectionEnd is just past the section's last key=value line, or just past the
                ' header if the section has no keys.
                strLines.Insert(intSectionEnd, strLine)
            Else
                strLines.Add("[" & p_strSection & "]")
                strLines.Add(strLine)
            End If
            File.WriteAllLines(strFilePath, strLines.ToArray)
        End Sub

        Public Shared Sub WriteBoolean(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_bValue As Boolean)
            WriteString(p_strSection, p_strKey, p_bValue.ToString)
        End Sub

        ''' <summary>
        ''' A missing file reads as empty, so the getters return their defaults and the first write
        ''' creates the file.
        ''' </summary>
        Private Shared Function ReadLines() As List(Of String)
            If File.Exists(strFilePath) Then
                Return New List(Of String)(File.ReadAllLines(strFilePath))
            End If
            Return New List(Of String)
        End Function

        ' Returns the line of the key, or -1. p_intSectionEnd is set to the line after the
        ' section's last key=value line, or -1 when the section is missing.
        Private Shared Function FindKey(ByVal p_strLines As List(Of String), ByVal p_strSection As String, _
                                        ByVal p_strKey As String, ByRef p_intSectionEnd As Integer) As Integer
            Dim bInSection As Boolean = False
            Dim intCount As Integer
            Dim strLine As String

            ' Set before the scan so that a missing section, or an empty file, leaves it at -1.
            p_intSectionEnd = -1
            For intCount = 0 To p_strLines.Count - 1
                strLine = p_strLines(intCount).Trim
                ' Every bracketed line starts a new section, so a key is matched only under the
                ' latest header; a header that appears twice is searched both times.
                If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                    ' The name inside the brackets is trimmed, so "[ EverNote ]" matches
                    ' "evernote".
                    bInSection = String.Equals(strLine.Substring(1, strLine.Length - 2).Trim, p_strSection, StringComparison.OrdinalIgnoreCase)
                    If bInSection Then
                        p_intSectionEnd = intCount + 1
                    End If
                ElseIf bInSection And strLine.Contains("=") Then
                    p_intSectionEnd = intCount + 1
                    ' The text before the first '=' is trimmed and compared ignoring case; the
                    ' first match wins, so later duplicates are never read or replaced.
                    If String.Equals(strLine.Substring(0, strLine.IndexOf("=")).Trim, p_strKey, StringComparison.OrdinalIgnoreCase) Then
                        Return intCount
                    End If
                End If
            Next
            Return -1
        End Function
    End Class

End Module
