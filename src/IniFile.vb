Imports System.IO

''' <summary>
''' Reads and writes key=value lines in a section of an ini file; a missing file, section or key
''' gives the default.
''' </summary>
Module IniFile

    ''' <summary>
    ''' Scans the whole file on each call. Section headers are trimmed and matched without regard to
    ''' case. The first matching key inside the section wins, even when the section appears twice.
    ''' </summary>
    Public Function ReadValue(str_file As String, str_section As String, str_key As String, str_default As String) As String
        If Not File.Exists(str_file) Then Return str_default
        Dim bol_insection As Boolean = False
        For Each str_line As String In File.ReadAllLines(str_file)
            str_line = str_line.Trim()
            If str_line.StartsWith("[") Then
                ' Every header line sets the flag again, so keys after the next header are never
                ' read as part of this section.
                bol_insection = str_line.Equals("[" + str_section + "]", StringComparison.OrdinalIgnoreCase)
            ElseIf bol_insection AndAlso str_line.Contains("=") Then
                ' Splitting into at most two parts keeps any later '=' in the value, so "a=b=c"
                ' gives key "a" and value "b=c".
                Dim str_parts() As String = str_line.Split(New Char() {"="c}, 2)
                If str_parts(0).Trim().Equals(str_key, StringComparison.OrdinalIgnoreCase) Then Return str_parts(1).Trim()
            End If
        Next
        Return str_default
    End Function

    Public Sub WriteValue(str_file As String, str_section As String, str_key As String, str_value As String)
        Dim lines As New List(Of String)
        If File.Exists(str_file) Then lines.AddRange(File.ReadAllLines(str_file))
        ' Only the first matching header is used; a missing section is appended as a new header at
        ' the end of the lines.
        Dim int_section As Integer = lines.FindIndex(Function(l) l.Trim().Equals("[" + str_section + "]", StringComparison.OrdinalIgnoreCase))
        If int_section < 0 Then
            lines.Add("[" + str_section + "]")
            int_section = lines.Count - 1
        End If
        ' The key's line is replaced; a new key goes to the end of its section.
        Dim int_line As Integer = int_section + 1
        While int_line < lines.Count AndAlso Not lines(int_line).Trim().StartsWith("[")
            ' This split has no limit, but only part 0 is compared, so the key is still the text
            ' before the first '='. A line without '=' has its whole trimmed text compared.
            If lines(int_line).Split("="c)(0).Trim().Equals(str_key, StringComparison.OrdinalIgnoreCase) Then
                ' The replaced line is rewritten as key=value with no spaces, whatever spacing it
                ' had before.
                lines(int_line) = str_key + "=" + str_value
                File.WriteAllLines(str_file, lines)
                Exit Sub
            End If
            int_line += 1
        End While
        ' int_line now points at the next header or past the end, so a new key lands after the
        ' section's last line, blank lines included.
        lines.Insert(int_line, str_key + "=" + str_value)
        File.WriteAllLines(str_file, lines)
    End Sub

End Module
