' Stand-in for the COM library IWshRuntimeLibrary (Windows Script Host), of which Shortcut.vb uses
' only the target path of a shortcut. There is no COM here, so the .lnk file is read directly, in
' the Shell Link binary format.
Namespace Global.IWshRuntimeLibrary

    Public Interface IWshShortcut
        ReadOnly Property TargetPath As String
    End Interface

    Public Class WshShell

        Public Function CreateShortcut(PathLink As String) As Object
            Return New WshShortcut(IO.File.ReadAllBytes(PathLink))
        End Function

        Private Class WshShortcut
            Implements IWshShortcut

            Public ReadOnly Property TargetPath As String Implements IWshShortcut.TargetPath

            Sub New(iLink() As Byte)
                Const HasLinkTargetIDList As Integer = 1, HasLinkInfo As Integer = 2
                Dim wFlags As Integer = BitConverter.ToInt32(iLink, &H14)
                Dim wPos As Integer = BitConverter.ToInt32(iLink, 0)   'HeaderSize
                If (wFlags And HasLinkTargetIDList) <> 0 Then wPos += 2 + BitConverter.ToUInt16(iLink, wPos)
                If (wFlags And HasLinkInfo) = 0 Then
                    TargetPath = ""
                    Exit Sub
                End If
                ' LinkInfo: LocalBasePathOffset at 16, CommonPathSuffixOffset at 24, both from its start.
                TargetPath = ReadString(iLink, wPos + BitConverter.ToInt32(iLink, wPos + 16)) &
                             ReadString(iLink, wPos + BitConverter.ToInt32(iLink, wPos + 24))
            End Sub

            ' A string ended by a zero byte, in the system code page.
            Private Shared Function ReadString(iLink() As Byte, iStart As Integer) As String
                Dim wStop As Integer = Array.IndexOf(iLink, CByte(0), iStart)
                Return Text.Encoding.Default.GetString(iLink, iStart, wStop - iStart)
            End Function
        End Class
    End Class

End Namespace
