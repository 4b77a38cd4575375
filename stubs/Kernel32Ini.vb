' STAND-IN for kernel32's GetPrivateProfileString / WritePrivateProfileString, which this platform
' lacks. Reads and writes real INI files; sections and keys are matched case-insensitively.
Imports System.IO

Namespace Win32Stubs

    Public Module Kernel32Ini

        ''' <summary>
        ''' Copies the value (or lpDefault) into the caller's buffer as Win32 does: the text, a NUL,
        ''' then the rest of the buffer as it was. Returns the number of characters copied.
        ''' </summary>
        Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim idx As Integer = FindKey(lines, lpApplicationName, lpKeyName)
            Dim text As String = If(idx < 0, If(lpDefault, ""), lines(idx).Substring(lines(idx).IndexOf("="c) + 1).Trim())
            If text.Length > nSize - 1 Then text = text.Substring(0, Math.Max(nSize - 1, 0))
            Dim buffer As String = If(lpReturnedString, "")
            lpReturnedString = text & ChrW(0) & If(buffer.Length > text.Length + 1, buffer.Substring(text.Length + 1), "")
            Return text.Length
        End Function

        ''' <summary>Sets the key, adding a missing file, section or key.</summary>
        Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim idx As Integer = FindKey(lines, lpApplicationName, lpKeyName)
            If idx >= 0 Then
                lines(idx) = lines(idx).Substring(0, lines(idx).IndexOf("="c) + 1) & lpString
            Else
                Dim sect As Integer = lines.FindIndex(Function(l) IsSection(l, lpApplicationName))
                If sect < 0 Then
                    lines.Add("[" & lpApplicationName & "]")
                    sect = lines.Count - 1
                End If
                Dim last As Integer = sect
                While last + 1 < lines.Count AndAlso Not lines(last + 1).TrimStart().StartsWith("[")
                    last += 1
                End While
                While last > sect AndAlso lines(last).Trim() = ""
                    last -= 1
                End While
                lines.Insert(last + 1, lpKeyName & "=" & lpString)
            End If
            File.WriteAllLines(lpFileName, lines)
            Return 1
        End Function

        Private Function ReadLines(ByVal fileName As String) As List(Of String)
            If File.Exists(fileName) Then Return New List(Of String)(File.ReadAllLines(fileName))
            Return New List(Of String)
        End Function

        Private Function IsSection(ByVal line As String, ByVal section As String) As Boolean
            Return String.Equals(line.Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Index of the line holding the key within the section, or -1.</summary>
        Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim inSection As Boolean = False
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") Then
                    inSection = IsSection(line, section)
                ElseIf inSection AndAlso line.Contains("=") AndAlso _
                       String.Equals(line.Substring(0, line.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            Next
            Return -1
        End Function

    End Module

End Namespace
