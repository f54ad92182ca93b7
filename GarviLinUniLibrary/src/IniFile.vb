Imports System.IO
''' <summary>
''' Reads and writes the [section] key=value settings of an .ini file such as EvreniaSetup.ini.
''' </summary>
Public Class IniFile
    ''' <summary>
    ''' Each call reads the file afresh from this path, so nothing is cached between calls.
    ''' </summary>
    Private ReadOnly mPath As String

    Public Sub New(ByVal Path As String)
        mPath = Path
    End Sub

    ''' <summary>
    ''' Returns the trimmed text after the first = on the first line whose key matches, inside any
    ''' section with that name. Section and key are both matched case-insensitively. A missing file,
    ''' section or key gives an empty string.
    ''' </summary>
    Public Function ReadValue(ByVal Section As String, ByVal Key As String) As String
        If Not File.Exists(mPath) Then Return ""
        Dim sCurrent As String = ""
        For Each sLine As String In File.ReadAllLines(mPath)
            Dim s As String = sLine.Trim()
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                sCurrent = s.Substring(1, s.Length - 2).Trim()
            ElseIf String.Equals(sCurrent, Section, StringComparison.OrdinalIgnoreCase) AndAlso s.Contains("=") Then
                If String.Equals(s.Substring(0, s.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return s.Substring(s.IndexOf("=") + 1).Trim()
                End If
            End If
        Next
        Return ""
    End Function

    Public Sub WriteValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As New List(Of String)
        If File.Exists(mPath) Then lines.AddRange(File.ReadAllLines(mPath))
        Dim sCurrent As String = "", iSection As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim s As String = lines(i).Trim()
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                ' The next header ends the section that was found, so a key missing from it is
                ' added there rather than searched for in a later section of the same name.
                If iSection >= 0 Then Exit For
                sCurrent = s.Substring(1, s.Length - 2).Trim()
                If String.Equals(sCurrent, Section, StringComparison.OrdinalIgnoreCase) Then iSection = i
            ElseIf iSection >= 0 AndAlso s.Contains("=") AndAlso String.Equals(s.Substring(0, s.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                lines(i) = Key & "=" & Value
                File.WriteAllLines(mPath, lines)
                Return
            End If
        Next
        If iSection < 0 Then
            lines.Add("[" & Section & "]")
            lines.Add(Key & "=" & Value)
        Else
            ' The new key goes straight after the header: [A] x=1 [B] with Section A and Key y
            ' becomes [A] y=v x=1 [B]. With no such section, a new one is appended at the end.
            lines.Insert(iSection + 1, Key & "=" & Value)
        End If
        File.WriteAllLines(mPath, lines)
    End Sub
End Class
