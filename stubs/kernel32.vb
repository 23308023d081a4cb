' Stand-in for kernel32's GetPrivateProfileString and WritePrivateProfileString, which Module1
' declared from kernel32.dll. Mono has no kernel32, so these managed functions of the same names
' and parameters read and write the INI file as UTF-8. A path written with "\" works.
Imports System.IO
Imports System.Text

Module Kernel32

    Private Function inilines(ByVal lpFileName As String) As List(Of String)
        Dim path As String = lpFileName.Replace("\", "/")
        If File.Exists(path) Then Return New List(Of String)(File.ReadAllLines(path, Encoding.UTF8))
        Return New List(Of String)
    End Function

    ' Finds the line of the key inside the section; returns -1 when it is missing. sectionend
    ' gets the index after the section's last line, or -1 when the section is missing.
    Private Function findkey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionend As Integer) As Integer
        Dim insection As Boolean = False
        sectionend = -1
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If insection Then Return -1
                insection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If insection Then sectionend = i + 1
            ElseIf insection Then
                If t <> "" Then sectionend = i + 1
                Dim p As Integer = t.IndexOf("="c)
                If p > 0 AndAlso String.Equals(t.Substring(0, p).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim sectionend As Integer
        Dim lines As List(Of String) = inilines(lpFileName)
        Dim i As Integer = findkey(lines, lpApplicationName, lpKeyName, sectionend)
        Dim value As String = If(lpDefault, "")
        If i >= 0 Then
            Dim t As String = lines(i)
            value = t.Substring(t.IndexOf("="c) + 1).Trim()
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = value & Chr(0)
        Return value.Length
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim sectionend As Integer
            Dim lines As List(Of String) = inilines(lpFileName)
            Dim i As Integer = findkey(lines, lpApplicationName, lpKeyName, sectionend)
            Dim line As String = lpKeyName & "=" & If(lpString, "")
            If i >= 0 Then
                lines(i) = line
            ElseIf sectionend >= 0 Then
                lines.Insert(sectionend, line)
            Else
                lines.Add("[" & lpApplicationName & "]")
                lines.Add(line)
            End If
            File.WriteAllLines(lpFileName.Replace("\", "/"), lines, New UTF8Encoding(False))
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
