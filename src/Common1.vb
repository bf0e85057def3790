' Shared helpers for the screens. They give the Readme path beside the executable and a fixed
' contact string. getLivingPath climbs a path one parent per loop pass until it reaches an
' existing level, and falls back to another path when none is found.
Imports System.IO

''' <summary>
''' 共通クラス
''' </summary>
Module Common1
    ''' <summary>
    ''' Readme.txtのフルパスを取得する
    ''' </summary>
    ''' <returns></returns>
    Public Function getReadmePath() As String
        ' The Readme is looked up in the folder holding the executable, and both F980_Readme and
        ' F990_Version rely on this location.
        Return Path.Combine(Application.StartupPath, "Readme.txt")
    End Function
    ''' <summary>
    ''' メールアドレスを取得する
    ''' </summary>
    Public Function getMailAddress() As String
        Return "contact@support.example"
    End Function
    ''' <summary>
    ''' ファイルorディレクトリの実在確認を行い、対象が存在するパスを返す.
    ''' </summary>
    ''' <param name="iBasePath">基準とするパス.</param>
    ''' <param name="iIfNotFoundPath">基準パスの実在が見つからない場合に返す
    ''' パス. 指定がなかった場合マイドキュメント直下のパスを返す.</param>
    ''' <param name="iTargetIsFile">対象への実在確認はファイルであればTrue. 省
    ''' 略した場合、FALSEとしディレクトリの実在確認を行う.</param>
    Public Function getLivingPath(ByVal iBasePath As String, Optional ByVal iIfNotFoundPath As String = "",
                                  Optional ByVal iTargetIsFile As Boolean = False) As String
        Dim notFound As Boolean = False

        getLivingPath = iBasePath
        ' An empty path, or one whose root directory does not exist (a relative path has an empty
        ' root), goes straight to the fallback without probing.
        If getLivingPath.Length = 0 OrElse Not IO.Directory.Exists(Path.GetPathRoot(getLivingPath)) Then
            notFound = True
        End If

        Do
            If notFound Then
                If iIfNotFoundPath.Length = 0 Then
                    getLivingPath = System.Environment.GetFolderPath(
                                        Environment.SpecialFolder.Personal)
                Else
                    getLivingPath = iIfNotFoundPath
                End If
                Exit Do

            ElseIf iTargetIsFile AndAlso File.Exists(getLivingPath) OrElse Directory.Exists(getLivingPath) Then
                Exit Do
            End If

            '--- パスの取得
            '１．現在のゴールパスがルートを指している場合
            '　パスが C:\User\hoge などの場合、末尾に \ が付いており
            '　GetDirectoryName では 1つ上の階層を行ってしまう為、
            '　末尾に "\"がある場合を除いたパス内に "\" が存在しない場合、
            '　ルートパスを返してそこから探索する.
            '　例: "C:\XX\" ⇒ "C:"、"C:\XX" ⇒ "C:\"
            '２．ゴールパスへのルート階層の設定ができない場合
            '　例: パスがそもそも存在しておらず、かつルートパスに同名パス
            '　も存在していない場合,GetDirectoryName では同じパスが取得されるが
            '　処理を全て行いたいためこの場合にも返す.
            Dim tmpPathStr As String = Nothing
            If getLivingPath IsNot Nothing Then
                tmpPathStr = getLivingPath.Trim("\")
            End If
            ' A null parent, or a trimmed path with no backslash left, means no higher level
            ' remains, so the next pass returns the fallback.
            If tmpPathStr Is Nothing OrElse
                     tmpPathStr.Where(Function(c) c = "\").Count = 0 Then
                notFound = True
                Continue Do
            End If


            ' Example: for "C:\A\B\c.txt" where only "C:\A" exists, the passes yield "C:\A\B" and
            ' then "C:\A", which is returned.
            getLivingPath = Path.GetDirectoryName(getLivingPath)
        Loop
    End Function

End Module
