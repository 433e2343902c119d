' Stand-in for the Windows profile functions GetPrivateProfileString and WritePrivateProfileString
' of KERNEL32.DLL, which Mono does not have. It reads and writes [section] / key=value text files.
Imports System.IO
Imports System.Text

Friend Module PrivateProfile

    Private Function MapPath(ByVal fileName As String) As String
        Return fileName.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function ReadLines(ByVal fileName As String) As List(Of String)
        If Not File.Exists(fileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(fileName, Encoding.Default))
    End Function

    ' Index of the line "[section]", or -1.
    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            Dim l As String = lines(i).Trim()
            If l.StartsWith("[") AndAlso l.EndsWith("]") AndAlso
               String.Equals(l.Substring(1, l.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' Index of the key's line inside the section that starts at sectionLine, or -1.
    Private Function FindKey(ByVal lines As List(Of String), ByVal sectionLine As Integer, ByVal key As String) As Integer
        For i As Integer = sectionLine + 1 To lines.Count - 1
            Dim l As String = lines(i).Trim()
            If l.StartsWith("[") Then Exit For
            Dim eq As Integer = l.IndexOf("="c)
            If eq > 0 AndAlso String.Equals(l.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' A null section or key name gives the default here, unlike Windows, which then returns every
    ''' section or key name of the file.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(MapPath(lpFileName))
        Dim value As String = If(lpDefault, "")
        Dim s As Integer = FindSection(lines, lpAppName)
        Dim k As Integer = If(s < 0, -1, FindKey(lines, s, lpKeyName))
        If k >= 0 Then value = lines(k).Substring(lines(k).IndexOf("="c) + 1).Trim()
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>
    ''' A null key or value is written out as a line here, unlike Windows, which then deletes the
    ''' whole section or the key.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim fileName As String = MapPath(lpFileName)
        Dim lines As List(Of String) = ReadLines(fileName)
        Dim s As Integer = FindSection(lines, lpAppName)
        If s < 0 Then
            lines.Add("[" & lpAppName & "]")
            s = lines.Count - 1
        End If
        Dim k As Integer = FindKey(lines, s, lpKeyName)
        If k >= 0 Then
            lines(k) = lpKeyName & "=" & lpString
        Else
            Dim last As Integer = s
            While last + 1 < lines.Count AndAlso Not lines(last + 1).Trim().StartsWith("[")
                last += 1
            End While
            lines.Insert(last + 1, lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(fileName, lines, Encoding.Default)
        Return 1
    End Function

End Module
