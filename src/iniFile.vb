' Wraps the Windows profile-string API to read, write and delete INI keys and sections under the
' user's AppData folder. Before writing, SetIniData creates a missing file with a fixed two-byte
' header, or else rewrites the existing one through RefreshIniFile.
Imports System.Text, System.IO

Module iniFile

    ''' <summary>
    ''' Caches the path built by GetIniPath, so the folder check runs only on the first call.
    ''' </summary>
    Private strIniPath As String = Nothing

    Public Function GetIniData(ByRef strFileName As String, ByRef strSection As String, ByRef strKey As String, ByRef strDefault As String) As String
        Dim RetVal As New StringBuilder(1024)
        ' Returns strDefault when the section or key is missing, and values longer than the
        ' 1024-character buffer are truncated.
        GetPrivateProfileString(strSection, strKey, strDefault, RetVal, RetVal.Capacity, strFileName)
        Return RetVal.ToString
    End Function

    Public Function SetIniData(ByRef strFileName As String, ByRef strSection As String,
                              ByRef strKey As String, ByRef strValue As String) As Boolean
        If System.IO.File.Exists(strFileName) = False Then
            CreateNewIniFile(strFileName) '検索対象のINIファイルが存在しなった場合は新規作成
        Else
            RefreshIniFile(strFileName) 'INIファイルの更新
        End If
        Return WritePrivateProfileString(strSection, strKey, strValue, strFileName)
    End Function

    Public Sub CreateNewIniFile(iPath1 As String)
        Dim bytes() As Byte = {255, 254}
        File.WriteAllBytes(iPath1, bytes)   'ファイル作成
    End Sub

    Public Sub RefreshIniFile(Path1 As String)
        Dim Writedata() As Byte 'INIファイル上の有効データを格納する
        Dim Newpos As Long = 0 '新しい書き込み位置
        Dim lLength As Long
        Dim cnt As Long
        Dim bytes() As Byte = File.ReadAllBytes(Path1)   'ファイル読み込み

        'データの格納
        lLength = bytes.Length - 1 'バイトグループの大きさを取得
        ' A CR or LF byte in the first five positions is dropped together with the byte after it,
        ' because the loop counter is advanced an extra time; for example, a CR at index 2 also
        ' removes index 3.
        For cnt = 0 To lLength
            '改行記号が検出された場合は戻す
            If (cnt < 5) AndAlso (bytes(cnt) = 10 Or bytes(cnt) = 13) Then
                cnt = cnt + 1
            Else
                'データの再格納
                If ((cnt >= 5) AndAlso (cnt = Newpos)) Then
                    'INIファイルが先頭へ戻された場合はデータの書き込みを終了する
                    GoTo Exit1
                End If
                ReDim Preserve Writedata(Newpos)
                Writedata(Newpos) = bytes(cnt)
                Newpos += 1
            End If
        Next
        ' This line is reached only when some early byte was dropped; otherwise the loop leaves at
        ' index 5 with cnt equal to Newpos, and the file is not rewritten.
        File.WriteAllBytes(Path1, Writedata)   'ファイル書き込み
Exit1:
    End Sub

    Public Sub DelIniKey(ByRef strFileName As String, ByRef strSection As String, ByRef strKey As String)
        ' Passing a null value removes only this key.
        WritePrivateProfileString(strSection, strKey, Nothing, strFileName)
    End Sub

    Public Sub DelIniSection(ByRef strFileName As String, ByRef strSection As String,
                              ByRef strKey As String, ByRef strValue As String)

        ' Passing a null key removes the whole section with all its keys.
        WritePrivateProfileString(strSection, Nothing, Nothing, strFileName)
    End Sub

    Public Function GetIniPath() As String

        If strIniPath = Nothing Then
            strIniPath = System.Environment.GetEnvironmentVariable("AppData")
            strIniPath = System.IO.Path.Combine(strIniPath, My.Application.Info.AssemblyName)
            If (Not System.IO.Directory.Exists(strIniPath)) Then '　フォルダが存在しないか調べる
                System.IO.Directory.CreateDirectory(strIniPath) '新しいフォルダーを作成する
            End If
            strIniPath = System.IO.Path.Combine(strIniPath, My.Application.Info.AssemblyName) & ".ini"
        End If

        Return strIniPath
    End Function

End Module
