' Stand-in for the two kernel32 calls that C_ShortINI declared, GetPrivateProfileStringA and
' WritePrivateProfileStringA, which are not to be had off Windows. It keeps the same INI files:
' [section] headers and key=value lines, names matched whatever their case, saved as UTF-8.
Module PrivateProfile

    ''' <summary>
    ''' Puts the value, or the default when the file, section, key or value is missing, cut to
    ''' nSize - 1 characters, into lpReturnedString and returns its length.
    ''' </summary>
    Public Function GetINI(ByVal lpApplicationName As String, ByVal lpKeyName As String,
            ByVal lpDefault As String, ByRef lpReturnedString As String,
            ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Lines As List(Of String) = ReadLines(lpFileName)
        Dim KeyLine As Integer = FindKey(Lines, FindSection(Lines, lpApplicationName), lpKeyName)
        Dim Value As String = ""
        If KeyLine >= 0 Then Value = Trim(Mid(Lines(KeyLine), InStr(Lines(KeyLine), "=") + 1))
        If Value = "" Then Value = lpDefault & ""
        lpReturnedString = Left(Value, nSize - 1)
        Return Len(lpReturnedString)
    End Function

    ''' <summary>
    ''' Writes key=value into the section, making the file and the section when needed. A Nothing
    ''' key deletes the whole section, a Nothing value the key.
    ''' </summary>
    Public Function PutINI(ByVal lpApplicationName As String, ByVal lpKeyName As String,
            ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim Lines As List(Of String) = ReadLines(lpFileName)
        Dim Header As Integer = FindSection(Lines, lpApplicationName)
        If lpKeyName Is Nothing Then
            If Header >= 0 Then Lines.RemoveRange(Header, SectionEnd(Lines, Header) - Header)
        ElseIf Header < 0 Then
            If lpString Is Nothing Then Return 1
            Lines.Add("[" & lpApplicationName & "]")
            Lines.Add(lpKeyName & "=" & lpString)
        Else
            Dim KeyLine As Integer = FindKey(Lines, Header, lpKeyName)
            If lpString Is Nothing Then
                If KeyLine >= 0 Then Lines.RemoveAt(KeyLine)
            ElseIf KeyLine >= 0 Then
                Lines(KeyLine) = lpKeyName & "=" & lpString
            Else
                Dim Last As Integer = SectionEnd(Lines, Header) - 1
                Do While Last > Header AndAlso Trim(Lines(Last)) = ""
                    Last -= 1
                Loop
                Lines.Insert(Last + 1, lpKeyName & "=" & lpString)
            End If
        End If
        IO.File.WriteAllLines(lpFileName, Lines, New Text.UTF8Encoding(False))
        Return 1
    End Function

    Private Function ReadLines(ByVal FileName As String) As List(Of String)
        If Not IO.File.Exists(FileName) Then Return New List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(FileName, Text.Encoding.UTF8))
    End Function

    ' Index of the section's header line, or -1.
    Private Function FindSection(ByVal Lines As List(Of String), ByVal Section As String) As Integer
        For N As Integer = 0 To Lines.Count - 1
            If String.Equals(Trim(Lines(N)), "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then Return N
        Next
        Return -1
    End Function

    ' Index of the next header after the section's own, or the line count.
    Private Function SectionEnd(ByVal Lines As List(Of String), ByVal Header As Integer) As Integer
        For N As Integer = Header + 1 To Lines.Count - 1
            If Trim(Lines(N)).StartsWith("[") Then Return N
        Next
        Return Lines.Count
    End Function

    ' Index of the key's line within the section, or -1.
    Private Function FindKey(ByVal Lines As List(Of String), ByVal Header As Integer, ByVal Key As String) As Integer
        If Header < 0 Then Return -1
        For N As Integer = Header + 1 To SectionEnd(Lines, Header) - 1
            Dim EqualsAt As Integer = InStr(Lines(N), "=")
            If EqualsAt > 0 AndAlso String.Equals(Trim(Left(Lines(N), EqualsAt - 1)), Key, StringComparison.OrdinalIgnoreCase) Then Return N
        Next
        Return -1
    End Function

End Module
