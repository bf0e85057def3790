' Stand-in for the two profile functions of kernel32.dll that iniFile calls. There is no Windows
' DLL here, so this module reads and writes the ini file itself. A file that begins with the
' bytes FF FE holds UTF-16LE text, as on Windows; any other file is read and written as UTF-8.
Module Kernel32

    ''' <summary>
    ''' The buffer holds at most nSize characters including the terminator, so longer values come
    ''' back truncated.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String,
                                            ByVal lpDefault As String, ByVal lpReturnedString As Text.StringBuilder,
                                            ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger
        Dim wLines As List(Of String) = ReadProfile(lpFileName, Nothing)
        Dim wIndex As Integer = FindKey(wLines, lpApplicationName, lpKeyName, Nothing)
        Dim wValue As String = If(wIndex < 0, lpDefault, wLines(wIndex).Substring(wLines(wIndex).IndexOf("="c) + 1).Trim())

        If wValue.Length > nSize - 1 Then wValue = wValue.Substring(0, CInt(nSize - 1))
        lpReturnedString.Clear().Append(wValue)
        Return CUInt(wValue.Length)
    End Function

    Public Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFilename As String) As Boolean
        Dim wEncoding As Text.Encoding = Nothing
        Dim wLines As List(Of String) = ReadProfile(lpFilename, wEncoding)
        Dim wInsertAt As Integer
        Dim wIndex As Integer = FindKey(wLines, lpApplicationName, lpKeyName, wInsertAt)
        Dim wEntry As String = lpKeyName & "=" & lpString

        If wIndex >= 0 Then
            wLines(wIndex) = wEntry
        ElseIf wInsertAt >= 0 Then
            wLines.Insert(wInsertAt, wEntry)
        Else
            wLines.Add("[" & lpApplicationName & "]")
            wLines.Add(wEntry)
        End If
        Try
            IO.File.WriteAllText(lpFilename, String.Join(vbCrLf, wLines) & vbCrLf, wEncoding)
        Catch ex As IO.IOException
            Return False
        Catch ex As UnauthorizedAccessException
            Return False
        End Try
        Return True
    End Function

    ' The lines of the file, none for a missing one; oEncoding is the one to write it back with.
    Private Function ReadProfile(iPath As String, ByRef oEncoding As Text.Encoding) As List(Of String)
        Dim wBytes() As Byte = If(IO.File.Exists(iPath), IO.File.ReadAllBytes(iPath), {})
        Dim wStart As Integer = 0

        oEncoding = New Text.UTF8Encoding(False)
        If wBytes.Length >= 2 AndAlso wBytes(0) = &HFF AndAlso wBytes(1) = &HFE Then
            oEncoding = Text.Encoding.Unicode       'WriteAllText puts FF FE back in front
            wStart = 2
        End If
        Dim wText As String = oEncoding.GetString(wBytes, wStart, wBytes.Length - wStart)
        Dim wLines As List(Of String) = wText.Split({vbCrLf, vbLf}, StringSplitOptions.None).ToList()
        If wLines.Last() = "" Then wLines.RemoveAt(wLines.Count - 1)
        Return wLines
    End Function

    ' The index of the key's line in its section, else -1. oInsertAt is where a new key of that
    ' section goes (after its last entry), or -1 when the section is missing.
    Private Function FindKey(iLines As List(Of String), iSection As String, iKey As String, ByRef oInsertAt As Integer) As Integer
        Dim wInSection As Boolean = False

        oInsertAt = -1
        For i As Integer = 0 To iLines.Count - 1
            Dim wLine As String = iLines(i).Trim()
            If wLine.StartsWith("[") Then
                wInSection = String.Equals(wLine, "[" & iSection & "]", StringComparison.OrdinalIgnoreCase)
                If wInSection Then oInsertAt = i + 1
            ElseIf wInSection AndAlso wLine.Contains("=") Then
                If String.Equals(wLine.Split("="c)(0).Trim(), iKey, StringComparison.OrdinalIgnoreCase) Then Return i
                oInsertAt = i + 1
            End If
        Next
        Return -1
    End Function

End Module
