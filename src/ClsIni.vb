Imports System.IO

''' <summary>
''' Reads and writes an INI file ([section] lines, key=value lines) as the Windows profile functions
''' do. Section and key names ignore case.
''' </summary>
Public Class ClsIni

    Private ReadOnly FileName As String

    Public Sub New(ByVal FileName As String)
        Me.FileName = FileName
    End Sub

    ''' <summary>
    ''' Returns the value of Key in Section, or DefaultValue when the file, section or key is missing.
    ''' </summary>
    Public Function GetProfileString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = FindKey(lines, Section, Key)
        If i < 0 Then Return DefaultValue
        Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>
    ''' Sets Key in Section to Value, creating the file, section or key as needed and keeping the
    ''' other lines.
    ''' </summary>
    Public Sub WriteProfileString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = FindKey(lines, Section, Key)
        If i >= 0 Then
            lines(i) = Key & "=" & Value
        Else
            Dim s As Integer = FindSection(lines, Section)
            If s < 0 Then
                lines.Add("[" & Section & "]")
                lines.Add(Key & "=" & Value)
            Else
                ' The key goes after the last non-blank line of its section.
                Dim last As Integer = s
                For j As Integer = s + 1 To lines.Count - 1
                    If IsSection(lines(j)) Then Exit For
                    If lines(j).Trim() <> "" Then last = j
                Next
                lines.Insert(last + 1, Key & "=" & Value)
            End If
        End If
        File.WriteAllLines(FileName, lines)
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not File.Exists(FileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(FileName))
    End Function

    Private Shared Function IsSection(ByVal line As String) As Boolean
        Dim t As String = line.Trim()
        Return t.StartsWith("[") AndAlso t.EndsWith("]")
    End Function

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal Section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If IsSection(lines(i)) AndAlso String.Equals(lines(i).Trim().Trim("["c, "]"c).Trim(), Section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String) As Integer
        Dim s As Integer = FindSection(lines, Section)
        If s < 0 Then Return -1
        For i As Integer = s + 1 To lines.Count - 1
            If IsSection(lines(i)) Then Exit For
            Dim p As Integer = lines(i).IndexOf("="c)
            If p > 0 AndAlso String.Equals(lines(i).Substring(0, p).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Class
