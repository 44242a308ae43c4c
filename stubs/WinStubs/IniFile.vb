' Stand-in for the kernel32 INI functions GetPrivateProfileString / WritePrivateProfileString (no Windows DLLs under Mono): reads and writes the INI file for real.
Imports System.Collections.Generic
Imports System.IO

Public Module IniFile
    ''' <summary>
    ''' A Nothing section or key just yields the default here; the Windows function returns the
    ''' section or key names instead.
    ''' </summary>
    Public Function GetPrivateProfileString(lpApplicationName As String, lpKeyName As String, lpDefault As String, ByRef lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
        Dim value = If(lpDefault, "")
        Dim path = lpFileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If File.Exists(path) Then
            Dim lines As New List(Of String)(File.ReadAllLines(path))
            Dim s = FindSection(lines, lpApplicationName)
            Dim k = If(s < 0, -1, FindKey(lines, s, lpKeyName))
            If k >= 0 Then value = lines(k).Substring(lines(k).IndexOf("="c) + 1).Trim()
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value & vbNullChar
        Return value.Length
    End Function

    ''' <summary>
    ''' A Nothing key or value is written out as text here; the Windows function deletes the section
    ''' for a Nothing key and the key for a Nothing value.
    ''' </summary>
    Public Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Dim path = lpFileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim lines As New List(Of String)
        If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))
        Dim s = FindSection(lines, lpApplicationName)
        If s < 0 Then
            lines.Add("[" & lpApplicationName & "]")
            s = lines.Count - 1
        End If
        Dim k = FindKey(lines, s, lpKeyName)
        If k >= 0 Then
            lines(k) = lpKeyName & "=" & lpString
        Else
            ' After the section's last non-blank line.
            Dim e = s + 1
            While e < lines.Count AndAlso Not IsHeader(lines(e))
                e += 1
            End While
            While e > s + 1 AndAlso lines(e - 1).Trim() = ""
                e -= 1
            End While
            lines.Insert(e, lpKeyName & "=" & lpString)
        End If
        Try
            File.WriteAllLines(path, lines, New Text.UTF8Encoding(False))
        Catch
            Return 0
        End Try
        Return 1
    End Function

    Private Function IsHeader(line As String) As Boolean
        line = line.Trim()
        Return line.StartsWith("[") AndAlso line.EndsWith("]")
    End Function

    Private Function FindSection(lines As List(Of String), name As String) As Integer
        For i = 0 To lines.Count - 1
            Dim t = lines(i).Trim()
            If IsHeader(t) AndAlso String.Equals(t.Substring(1, t.Length - 2).Trim(), name, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function FindKey(lines As List(Of String), section As Integer, key As String) As Integer
        For i = section + 1 To lines.Count - 1
            If IsHeader(lines(i)) Then Exit For
            Dim eq = lines(i).IndexOf("="c)
            If eq >= 0 AndAlso String.Equals(lines(i).Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Module
