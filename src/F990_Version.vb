''' <summary>
''' バージョン情報画面
''' </summary>
Public Class F990_Version
    ''' <summary>
    ''' Prepares the About screen when it loads, and shows the Readme button only if the file exists
    ''' at that moment.
    ''' </summary>
    Private Sub F990_Version_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'バージョン情報画面の各設定
        Dim sysIcon As Icon = Icon.ExtractAssociatedIcon(Process.GetCurrentProcess.MainModule.FileName)
        Dim sysPic As Bitmap = My.Resources.EIFP1

        'ラベルにバージョンの情報をセット
        lbVersion.Text = "Ver." & My.Application.Info.Version.ToString

        'キャプション変更
        Me.Text = "About"

        '各種属性変更(リサイズ・最大化・最小化ボタンを無効に設定)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        '画面左上のアイコンをメイン画面と同じにする
        Me.Icon = sysIcon

        '画像のセット
        '指定された幅、高さを使用して新しい Bitmap クラスのインスタンスを初期化
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        ' The resource image is drawn scaled into a new bitmap sized to the picture box, so it
        ' fills the box whatever its own size. The Graphics is disposed once drawing ends, and the
        ' bitmap stays alive as the box's image.
        Dim g As Graphics = Graphics.FromImage(bmp)
        '指定された座標に、指定されたサイズで画像を描画します。（画像、x座標、y座標、幅、高さ）
        g.DrawImage(sysPic, 0, 0, PictureBox1.Width, PictureBox1.Height)
        g.Dispose()
        PictureBox1.Image = bmp

        '説明欄の各設定
        txDescription.ReadOnly = True
        ' With no tab stop and no border, the description reads as plain form text rather than an
        ' input field.
        txDescription.TabStop = False
        txDescription.BorderStyle = BorderStyle.None

        'メールアドレス表示
        Label4.Text = "(E-Mail:" & Common1.getMailAddress & ")"

        'Readme.txtが存在する場合はOpenReadmeボタンを可視化する
        If System.IO.File.Exists(Common1.getReadmePath) Then
            btOpenReadme.Visible = True
        Else
            btOpenReadme.Visible = False
        End If

        '初期フォーカスをACCEPTボタンに付与
        btAccept.Select()
    End Sub

    '――――――――――――――――――――――――――――――――――――――――
    '
    '　ボタンイベント
    '
    '――――――――――――――――――――――――――――――――――――――――
    Private Sub btToClipboard_Click(sender As Object, e As EventArgs) Handles btToClipboard.Click
        'メールアドレスをクリップボードに複写する
        Clipboard.SetText(Common1.getMailAddress)
    End Sub
    Private Sub btAccept_Click(sender As Object, e As EventArgs) Handles btAccept.Click
        Me.Close()
    End Sub
    Private Sub btOpenReadme_Click(sender As Object, e As EventArgs) Handles btOpenReadme.Click
        'Readme子画面を表示する
        Dim frm As New F980_Readme
        frm.ShowInTaskbar = False
        frm.StartPosition = FormStartPosition.CenterScreen
        ' The About form stays disabled while the Readme is shown as a modal dialog owned by it,
        ' and is enabled again after that dialog closes.
        Me.Enabled = False
        frm.ShowDialog(Me)
        Me.Enabled = True
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        frm.Dispose()
    End Sub
End Class
