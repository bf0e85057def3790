' Loads the Readme beside the executable into a read-only text box. The window is stretched to the
' full height of its screen's working area and pinned to the top-left corner.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Readmeファイルを表示する画面
''' </summary>
Public Class F980_Readme
    Private Sub F980_Readme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Readmeパス格納
        Dim strPath As String = Common1.getReadmePath()
        'アイコンセット
        Dim sysIcon As Icon = Icon.ExtractAssociatedIcon(Process.GetCurrentProcess.MainModule.FileName)
        'Readmeエンコーディング
        Dim enc As Encoding = New UTF8Encoding(False)

        'キャプション変更
        Me.Text = "Readme"
        'MINサイズ設定
        Me.MinimumSize = Me.Size
        '画面左上のアイコンをメイン画面と同じにする
        Me.Icon = sysIcon
        'ワーキングエリアの高さと幅に設定
        Dim dockArea As Rectangle = Screen.GetWorkingArea(Me)
        ' MinimumSize was taken from the designer size just before, so only the height grows here
        ' and the user cannot shrink the form below its original size.
        Me.Size = New Size(Me.Width, dockArea.Height)

        'ウィンドウの左上隅をワーキングエリアの左上隅に配置します
        Me.Top = dockArea.Top
        Me.Left = dockArea.Left

        '表示値のセット
        With txDescription
            'テキストボックスを読取専用にする
            .ReadOnly = True
            'Readmeが存在する場合はテキストにセット
            If File.Exists(strPath) Then
                .Text = File.ReadAllText(strPath, enc)
                ' Strips the run of trailing line-break characters so the text ends on its last
                ' line; the character class also matches '|'.
                .Text = Regex.Replace(.Text, "[\n|\r]+$", "", RegexOptions.Singleline)
            End If

            '水平方向および垂直方向のスクロールバーを表示
            .ScrollBars = ScrollBars.Both
            '先頭にフォーカスをセットする
            .Select(0, 0)
        End With

        '初期フォーカスをACCEPTボタンに付与
        btAccept.Select()
    End Sub
End Class
