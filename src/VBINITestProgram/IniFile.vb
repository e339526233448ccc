''' <summary>
''' The automation INI file that the marking software and this program share: keys by name in
''' [sections], each line key=value. A write replaces the whole file in one step, so a reader that
''' polls it never sees it half-written.
''' </summary>
Public Class IniFile
    Public Property FileName As String

    ''' <summary>
    ''' The key's value in the section, or "" when the file, the section or the key is missing.
    ''' </summary>
    Public Function GetString(key As String, section As String) As String
        If Not File.Exists(FileName) Then Return ""
        Dim lines As String() = File.ReadAllLines(FileName)
        Dim sectionend As Integer
        Dim i As Integer = FindKey(lines, key, section, sectionend)
        If i < 0 Then Return ""
        Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>
    ''' Sets the key in the section, adding the file, the section or the key where missing; every
    ''' other line stays as it is.
    ''' </summary>
    Public Sub WriteString(key As String, value As String, section As String)
        Dim lines As New List(Of String)
        If File.Exists(FileName) Then lines.AddRange(File.ReadAllLines(FileName))
        Dim sectionend As Integer
        Dim i As Integer = FindKey(lines.ToArray(), key, section, sectionend)
        If i >= 0 Then
            lines(i) = key + "=" + value
        Else
            If sectionend < 0 Then
                lines.Add("[" + section + "]")
                sectionend = lines.Count
            End If
            lines.Insert(sectionend, key + "=" + value)
        End If
        ' The new text goes to a file beside the target first, then takes its place at once.
        Dim temp As String = FileName + "." + Path.GetRandomFileName()
        File.WriteAllLines(temp, lines)
        If File.Exists(FileName) Then
            File.Replace(temp, FileName, Nothing)
        Else
            File.Move(temp, FileName)
        End If
    End Sub

    ''' <summary>
    ''' The index of the key's line in the section, or -1. sectionend is the index just after the
    ''' section's last line that is not blank, or -1 when there is no such section. Names compare
    ''' without regard to case, as in Windows INI files.
    ''' </summary>
    Private Function FindKey(lines As String(), key As String, section As String, ByRef sectionend As Integer) As Integer
        Dim insection As Boolean = False
        sectionend = -1
        For i As Integer = 0 To lines.Length - 1
            Dim text As String = lines(i).Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                insection = String.Equals(text.Substring(1, text.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If insection Then sectionend = i + 1
            ElseIf insection AndAlso text.Length > 0 Then
                sectionend = i + 1
                Dim equals As Integer = text.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(text.Substring(0, equals).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function
End Class
