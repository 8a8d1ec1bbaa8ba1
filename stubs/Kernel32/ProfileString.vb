' Stand-in for Windows' kernel32 profile-string calls, which Mono does not have: the same names
' and parameters, reading and writing the INI file as UTF-8 text.
Imports System.IO
Imports System.Text

Public Module ProfileString
    Private ReadOnly FileEncoding As New UTF8Encoding(False)

    Private Function ReadLines(fileName As String) As List(Of String)
        If File.Exists(fileName) Then Return New List(Of String)(File.ReadAllLines(fileName, FileEncoding))
        Return New List(Of String)
    End Function

    Private Function IsSection(line As String) As Boolean
        Dim trimmed = line.Trim()
        Return trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]")
    End Function

    Private Function EntryName(line As String) As String
        Dim trimmed = line.Trim()
        If IsSection(trimmed) Then Return trimmed.Substring(1, trimmed.Length - 2).Trim()
        If trimmed.Contains("=") Then Return trimmed.Substring(0, trimmed.IndexOf("="c)).Trim()
        Return Nothing
    End Function

    ''' <summary>The line index of the section header and the index after its last line, or -1.</summary>
    Private Function FindSection(lines As List(Of String), section As String, ByRef sectionEnd As Integer) As Integer
        For start = 0 To lines.Count - 1
            If IsSection(lines(start)) AndAlso String.Equals(EntryName(lines(start)), section, StringComparison.OrdinalIgnoreCase) Then
                sectionEnd = start + 1
                While sectionEnd < lines.Count AndAlso Not IsSection(lines(sectionEnd))
                    sectionEnd += 1
                End While
                Return start
            End If
        Next
        Return -1
    End Function

    Private Function FindKey(lines As List(Of String), start As Integer, sectionEnd As Integer, key As String) As Integer
        For index = start + 1 To sectionEnd - 1
            If Not IsSection(lines(index)) AndAlso String.Equals(EntryName(lines(index)), key, StringComparison.OrdinalIgnoreCase) Then Return index
        Next
        Return -1
    End Function

    ''' <summary>Sets key to value in section, adding either where missing. A Nothing key removes
    ''' the whole section; a Nothing value removes the key. Returns 1 when written, 0 otherwise.</summary>
    Public Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Try
            Dim lines = ReadLines(lpFileName)
            Dim sectionEnd As Integer
            Dim start = FindSection(lines, lpApplicationName, sectionEnd)
            If lpKeyName Is Nothing Then
                If start >= 0 Then lines.RemoveRange(start, sectionEnd - start)
            Else
                Dim keyIndex = If(start >= 0, FindKey(lines, start, sectionEnd, lpKeyName), -1)
                If lpString Is Nothing Then
                    If keyIndex >= 0 Then lines.RemoveAt(keyIndex)
                ElseIf keyIndex >= 0 Then
                    lines(keyIndex) = lpKeyName & "=" & lpString
                ElseIf start >= 0 Then
                    ' After the section's last key, ahead of the blank lines that close it.
                    Dim insertAt = sectionEnd
                    While insertAt > start + 1 AndAlso lines(insertAt - 1).Trim() = ""
                        insertAt -= 1
                    End While
                    lines.Insert(insertAt, lpKeyName & "=" & lpString)
                Else
                    lines.Add("[" & lpApplicationName & "]")
                    lines.Add(lpKeyName & "=" & lpString)
                End If
            End If
            File.WriteAllLines(lpFileName, lines, FileEncoding)
            Return 1
        Catch ex As IOException
            Return 0
        Catch ex As UnauthorizedAccessException
            Return 0
        End Try
    End Function

    ''' <summary>Puts the key's value, or lpDefault when there is none, into lpReturnedString, cut
    ''' to nSize - 1 characters, and returns its length.</summary>
    Public Function GetPrivateProfileString(lpApplicationName As String, lpKeyName As String, lpDefault As String, ByRef lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
        Dim lines = ReadLines(lpFileName)
        Dim sectionEnd As Integer
        Dim start = FindSection(lines, lpApplicationName, sectionEnd)
        Dim keyIndex = If(start >= 0, FindKey(lines, start, sectionEnd, lpKeyName), -1)
        Dim value = If(keyIndex >= 0, lines(keyIndex).Substring(lines(keyIndex).IndexOf("="c) + 1).Trim(), If(lpDefault, ""))
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value
        Return value.Length
    End Function
End Module
