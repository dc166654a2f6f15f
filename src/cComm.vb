Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Reads and writes keys of INI files such as the .pbp colour palette files. Section and key names
''' match without regard to case, as in Windows' own INI files.
''' </summary>
Public Class cComm

    ''' <summary>
    ''' Returns the key's value, or Default when the file, the section or the key is missing.
    ''' </summary>
    Public Function INI_Read(ByVal Section As String, ByVal Key As String, ByVal FileName As String, ByVal [Default] As String) As String
        Dim Lines As New List(Of String)
        Dim KeyLine As Integer
        If File.Exists(FileName) Then Lines.AddRange(File.ReadAllLines(FileName))
        KeyLine = FindKey(Lines, Section, Key, 0)
        If KeyLine < 0 Then Return [Default]
        Return Trim(Mid(Lines(KeyLine), InStr(Lines(KeyLine), "=") + 1))
    End Function

    ''' <summary>
    ''' Creates the file, the section or the key as needed and replaces an existing value. The
    ''' other lines of the file stay as they were.
    ''' </summary>
    Public Sub INI_Write(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)
        Dim Lines As New List(Of String)
        Dim KeyLine As Integer, SectionEnd As Integer
        If File.Exists(FileName) Then Lines.AddRange(File.ReadAllLines(FileName))
        KeyLine = FindKey(Lines, Section, Key, SectionEnd)
        If KeyLine >= 0 Then
            Lines(KeyLine) = Key & "=" & Value
        ElseIf SectionEnd >= 0 Then
            Lines.Insert(SectionEnd, Key & "=" & Value)
        Else
            Lines.Add("[" & Section & "]")
            Lines.Add(Key & "=" & Value)
        End If
        File.WriteAllLines(FileName, Lines.ToArray)
    End Sub

    ''' <summary>
    ''' Returns the line index of the key in the section, or -1. SectionEnd is set to the index
    ''' after the section's last key line, or -1 when the section is missing.
    ''' </summary>
    Private Function FindKey(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef SectionEnd As Integer) As Integer
        Dim i As Integer
        Dim tL As String
        Dim InSection As Boolean
        SectionEnd = -1
        For i = 0 To Lines.Count - 1
            tL = Trim(Lines(i))
            If tL.StartsWith("[") And tL.EndsWith("]") Then
                InSection = (StrComp(Trim(Mid(tL, 2, Len(tL) - 2)), Section, CompareMethod.Text) = 0)
                If InSection Then SectionEnd = i + 1
            ElseIf InSection And InStr(tL, "=") > 0 Then
                SectionEnd = i + 1
                If StrComp(Trim(Left(tL, InStr(tL, "=") - 1)), Key, CompareMethod.Text) = 0 Then Return i
            End If
        Next
        Return -1
    End Function
End Class
