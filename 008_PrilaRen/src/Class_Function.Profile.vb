Imports System.IO
Imports System.Text

''' <summary>
''' Managed forms of the user32/kernel32 calls the program made: the INI file (PrilaRen.CFG, the
''' *.FS selection files) is read and written here, with the same call shapes.
''' </summary>
Partial Public Class Class_Function

    ''' <summary>
    ''' The value of Section/KeyName in FileName (lpDefault when missing), cut to nSize - 1
    ''' characters and ended by Chr(0) in lpReturnedString; returns its length.
    ''' </summary>
    Private Shared Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = If(lpDefault, "")
        Dim lines As List(Of String) = ReadProfile(lpFileName)
        Dim i As Integer = FindProfileKey(lines, lpApplicationName, lpKeyName)
        If i >= 0 Then value = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        If value.Length > 1 AndAlso value.StartsWith("""") AndAlso value.EndsWith("""") Then value = value.Substring(1, value.Length - 2)
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = value & Chr(0)
        Return value.Length
    End Function

    ''' <summary>
    ''' Sets Section/KeyName to lpString in FileName, adding the section or key when missing;
    ''' lpString Nothing removes the key. Returns 1, or 0 when the file cannot be written.
    ''' </summary>
    Private Shared Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadProfile(lpFileName)
        Dim i As Integer = FindProfileKey(lines, lpApplicationName, lpKeyName)
        If i >= 0 Then
            If lpString Is Nothing Then lines.RemoveAt(i) Else lines(i) = lpKeyName & "=" & lpString
        ElseIf lpString IsNot Nothing Then
            Dim s As Integer = FindProfileSection(lines, lpApplicationName)
            If s < 0 Then
                lines.Add("[" & lpApplicationName & "]")
                lines.Add(lpKeyName & "=" & lpString)
            Else
                Dim e As Integer = s + 1
                Do While e < lines.Count AndAlso Not lines(e).TrimStart().StartsWith("[")
                    e += 1
                Loop
                Do While e > s + 1 AndAlso lines(e - 1).Trim() = ""
                    e -= 1
                Loop
                lines.Insert(e, lpKeyName & "=" & lpString)
            End If
        End If
        Try
            File.WriteAllLines(lpFileName, lines, Encoding.Default)
            Return 1
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Handle of the cursor for a cursor file. The animated .ani cannot be drawn here, so the
    ''' system wait cursor stands for it.
    ''' </summary>
    Public Shared Function LoadCursorFromFile(ByVal lpFileName As String) As IntPtr
        Return Cursors.WaitCursor.Handle
    End Function

    Private Shared Function ReadProfile(ByVal FileName As String) As List(Of String)
        If File.Exists(FileName) Then Return New List(Of String)(File.ReadAllLines(FileName, Encoding.Default))
        Return New List(Of String)
    End Function

    Private Shared Function FindProfileSection(ByVal lines As List(Of String), ByVal Section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function FindProfileKey(ByVal lines As List(Of String), ByVal Section As String, ByVal KeyName As String) As Integer
        Dim i As Integer = FindProfileSection(lines, Section)
        If i < 0 Then Return -1
        For i = i + 1 To lines.Count - 1
            Dim l As String = lines(i).Trim()
            If l.StartsWith("[") Then Exit For
            If l.Contains("=") AndAlso String.Equals(l.Substring(0, l.IndexOf("="c)).Trim(), KeyName, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class
