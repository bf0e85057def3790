' Extracts the images embedded in a chosen PDF and saves each one as a PNG, JPEG or BMP file in a
' subfolder named after the PDF. Input path, output folder, format and JPEG quality are read from
' an ini file when the form loads, and written back when it closes, along with the window
' position. The PDF and the output folder can come from command-line arguments, from files dragged
' onto the form (shortcuts are resolved first), or from the browse dialogs. btRun_Click checks
' both paths and clears and recreates the target subfolder after the user confirms. It then
' disables the buttons and hands off to getImageFromPDF, which walks the pages with Spire.Pdf
' while a progress bar tracks the page number.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.IO.Directory

Imports Spire.Pdf


Public Class F010_Main

    Private Sub F010_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim wWorkingArea As Rectangle, wIcon As Icon

        'アイコン設定
        '　プロジェクト(EIFP)-デザイン-アプリケーション-アイコン(とマニフェスト)-参照から取得できます。つまり：%USERPROFILE%\source\repos\EIFP\EIFP.ico　にあります。
        wIcon = System.Drawing.Icon.ExtractAssociatedIcon(Process.GetCurrentProcess().MainModule.FileName)

        ProgressBar1.Visible = False

        '画面表示
        Me.Text = "EIFP (v" & My.Application.Info.Version.ToString & ")"
        ' MinimumSize and MaximumSize share the designed height, so the window cannot be resized
        ' vertically. It can widen only up to the width of the screen's working area.
        MinimumSize = Size
        wWorkingArea = Screen.GetWorkingArea(Me)
        Me.MaximumSize = New Size(wWorkingArea.Width, Me.Height)      '最大化領域を、縦幅は自画面、横は画面いっぱいにする
        MaximizeBox = False
        Me.Icon = wIcon

        'ドラッグイベントを設定
        Me.AllowDrop = True

        txInputPath.ReadOnly = True
        txOutputPath.ReadOnly = True '手入力不可
        controlEnable(True) 'コントロール使用可
        txInputPath.TabStop = False
        txOutputPath.TabStop = False

        'iniファイルからデータ読み込み
        txInputPath.Text = iniFile.GetIniData(iniFile.GetIniPath, "Main", "InputPath", "")
        txOutputPath.Text = iniFile.GetIniData(iniFile.GetIniPath, "Main", "OutputPath", "")

        With txFormat
            'コンボボックス設定（コード指定：印刷ワークスペース一覧）
            .DropDownStyle = ComboBoxStyle.DropDownList
            With .Items
                .Clear()                                        'コンボボックス：ファイルタイプ選択肢を全削除
                .Add("PNG")                                     '選択肢を追加（PNG: 32ビット色深度, アルファチャンネル）
                .Add("JPEG")                                    '選択肢を追加
                .Add("Bitmap")                                  '選択肢を追加（BMP: 24ビット色深度, アルファチャンネルなし  装飾などの複雑・微細な画像に向かない）
            End With
            ' FindString does a case-insensitive prefix match, so a stored "png" still selects
            ' "PNG". If nothing matches, it returns -1 and the list is left with no selection.
            .SelectedIndex = .FindString(iniFile.GetIniData(iniFile.GetIniPath, "Output", "Format", "PNG"))    'ユーザデータで初期選択（BUG対処：5行後のホイールイベント発生防止）
        End With

        With tbQuality
            'トラックバー設定
            .Minimum = 1
            .Maximum = 100
            .SmallChange = 1
            ' The stored quality must parse as an integer in 1..100. CInt fails on non-numeric
            ' text, and the TrackBar rejects values outside Minimum..Maximum.
            .Value = CInt(iniFile.GetIniData(iniFile.GetIniPath, "Output", "Quality", "85"))
        End With
        laQuality.Text = "(" + tbQuality.Value.ToString + ")"

        '画面位置
        LoadWinPos(Me)

        '引数をチェック（ドロップ）
        For Each wArg In System.Environment.GetCommandLineArgs()
            ' GetCommandLineArgs also yields the executable's own path; it is neither a PDF nor a
            ' folder, so it passes through without effect. A .lnk whose file is missing is skipped
            ' rather than resolved.
            If Path.GetExtension(wArg).ToUpper = ".LNK" Then
                If File.Exists(wArg) Then
                    wArg = Shortcut.getShortcutPath(wArg)
                Else
                    Continue For
                End If
            End If

            ' Select Case True runs only the first true branch. An existing non-PDF file therefore
            ' never reaches the directory case, and the loop moves on to the next argument. Only
            ' the first PDF or the first folder is taken, never both.
            Select Case True
                Case File.Exists(wArg)
                    If Path.GetExtension(wArg).ToUpper = ".PDF" Then
                        txInputPath.Text = wArg                                                 '入力ファイルと項目設定と行数を表示
                        Exit For
                    End If
                Case Directory.Exists(wArg)
                    txOutputPath.Text = wArg                 '入力ファイルと項目設定と行数を表示
                    Exit For
            End Select
        Next
    End Sub

    Sub controlEnable(ByVal iEnable As Boolean)

        btQuit.Enabled = iEnable
        btRun.Enabled = iEnable
        btSelect_InputPath.Enabled = iEnable
        btSelect_OutputPath.Enabled = iEnable
    End Sub

    ''' <summary>
    ''' Only JPEG uses the quality slider. For other formats the slider is disabled and its labels
    ''' are greyed to RGB(204,204,204). When JPEG is selected, the labels take Label3's colour as
    ''' the normal text colour.
    ''' </summary>
    Private Sub txFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txFormat.SelectedIndexChanged
        '出力形式単位の品質選択不可対応
        If txFormat.Text = "JPEG" Then
            tbQuality.Enabled = True
            Label4.ForeColor = Label3.ForeColor
            laQuality.ForeColor = Label3.ForeColor
            Label5.ForeColor = Label3.ForeColor
            Label6.ForeColor = Label3.ForeColor
        Else
            tbQuality.Enabled = False
            Label4.ForeColor = Color.FromArgb(204, 204, 204)
            laQuality.ForeColor = Color.FromArgb(204, 204, 204)
            Label5.ForeColor = Color.FromArgb(204, 204, 204)
            Label6.ForeColor = Color.FromArgb(204, 204, 204)
        End If
    End Sub

    Private Sub tbQuality_Scroll(sender As Object, e As EventArgs) Handles tbQuality.Scroll
        laQuality.Text = "(" + tbQuality.Value.ToString + ")"
    End Sub

    ''' <summary>
    ''' Uses the same sections and keys that F010_Main_Load reads, so the next start restores this
    ''' session's choices.
    ''' </summary>
    Private Sub F010_Main_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim wIniPath As String = iniFile.GetIniPath

        '項目をiniファイルに書込
        '入力
        With txInputPath
            iniFile.SetIniData(wIniPath, "Main", "InputPath", .Text)
        End With

        '出力
        With txOutputPath
            iniFile.SetIniData(wIniPath, "Main", "OutputPath", .Text)
        End With

        '出力形式
        With txFormat
            iniFile.SetIniData(wIniPath, "Output", "Format", .Text)
        End With

        '品質
        iniFile.SetIniData(wIniPath, "Output", "Quality", tbQuality.Value.ToString)

        Me.WindowState = FormWindowState.Normal 'ウィンドウイベント（最大化・最小化・通常）に対応するため通常に戻す　※最大化・最小化のままだとメインウィンドウが戻らない
        SaveWinPos(Me)

    End Sub

    Private Sub btQuit_Click(sender As Object, e As EventArgs) Handles btQuit.Click
        Me.Close()
    End Sub

    Private Sub btRun_Click(sender As Object, e As EventArgs) Handles btRun.Click
        Dim wMsg As String = ""
        Dim wPath As String

        'ドラッグイベントを禁止する
        Me.AllowDrop = False

        '出力フォルダ（ファイル名）取得
        wPath = Path.GetFileNameWithoutExtension(txInputPath.Text)
        ' The target is a subfolder of the output folder named after the PDF without its
        ' extension. For example, C:\docs\report.pdf with output D:\out gives D:\out\report.
        wPath = Path.Combine(txOutputPath.Text, wPath)

        ' 入力チェック
        If Not File.Exists(txInputPath.Text) Then wMsg = wMsg + "・入力ファイルが存在しません。" + vbLf + "　" + txInputPath.Text + vbLf
        If Not Directory.Exists(txOutputPath.Text) Then wMsg = wMsg + "・出力フォルダが存在しません。" + vbLf + "　" + txOutputPath.Text + vbLf
        ' Rejects the case where the PDF sits inside or below the very subfolder that is deleted
        ' and recreated below, whatever the letter case.
        If txInputPath.Text.Length > 0 AndAlso (Path.GetDirectoryName(txInputPath.Text) + Path.DirectorySeparatorChar).StartsWith(wPath + Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then wMsg = wMsg + "・この出力フォルダは指定できません。" + vbLf + "　入力ファイル設置フォルダと異なるフォルダを指定してください。" + vbLf

        ' All failed checks are collected in wMsg and shown together in one dialog. Drag and drop
        ' is re-enabled before leaving so the form stays usable.
        If (0 < wMsg.Length) Then
            MsgBox("下記エラーのため、処理を中止しました。" + vbLf + wMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            'ドラッグイベントを許可する
            Me.AllowDrop = True
            Exit Sub
        End If

        '出力フォルダがある場合は削除
        If Directory.Exists(wPath) Then
            If (MsgBox("下記フォルダを削除し、作り直します。" + vbLf + wPath, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Ok) Then
                ' Deletes the existing subfolder recursively, including any files from an earlier
                ' run, and only after the user presses OK.
                Directory.Delete(wPath, True) 'フォルダ削除
            Else
                MsgBox("処理を中止しました。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) '処理を教える
                'ドラッグイベントを許可する
                Me.AllowDrop = True
                Exit Sub
            End If
        End If

        '出力フォルダを作成
        CreateDirectory(wPath)

        controlEnable(False)           'コントロール使用不可

        ' If extraction throws, drop is re-enabled and the exception is rethrown, so the
        ' completion prompt is skipped. The Finally block re-enables the buttons in both the
        ' success and the failure case.
        Try
            'ここから有効化（設定したPDFから画像抽出する）
            getImageFromPDF(txInputPath.Text, wPath)
        Catch
            'ドラッグイベントを許可する
            Me.AllowDrop = True
            Throw
        Finally
            controlEnable(True)            'コントロール使用可
        End Try

        If MsgBox("完了しました。" + vbLf + "出力フォルダを開きますか。", vbYesNo) = vbYes Then
            Process.Start("EXPLORER.EXE", wPath)
        End If

        'ドラッグイベントを許可する
        Me.AllowDrop = True
    End Sub

    ' PDFファイルから画像を抽出して対象フォルダに保存する関数 ※パス1：抽出対象のPDFファイルパス　パス2：保存するフォルダのパス
    <Obsolete>
    Private Sub getImageFromPDF(iPath1 As String, iPath2 As String)
        ' The document is disposed in the Finally block even if LoadFromFile fails.
        Dim lPdfDoc As New PdfDocument()
        Dim lMaxLen As Long   'ページ数の桁数を示す文字表記
        Dim lPageCount As Long = 0                      'ページ数
        Dim item As PdfPageBase        'For文をEach文にするタメ
        Dim wFileName As String

        Try
            lPdfDoc.LoadFromFile(iPath1)

            ' The About button stays hidden while the progress bar is visible and is shown again
            ' in Finally.
            btAbout.Visible = False                         'ボタン非表示

            ' 進行状況を表示
            ProgressBar1.Maximum = lPdfDoc.Pages.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ' The page number is zero-padded to as many digits as the total page count, so file
            ' names sort in page order. For 123 pages lMaxLen is 3, page 7 becomes "007", and the
            ' second image on that page is saved as report_007_2.png.
            lMaxLen = Len(CStr(lPdfDoc.Pages.Count))
            'ページごとに画像を抽出して保存 （※ファイル名の全体と全体の数によって、ページ数の桁数を0埋めで調節すれば、数値の大小比較に文字列を用いてもファイル順序がずれない）
            For Each item In lPdfDoc.Pages
                lPageCount += 1 'ページ数をカウントアップ
                ' The image index restarts at 1 on every page, so the page number and image index
                ' together keep file names unique.
                Dim imageIndex As Long = 0

                ' 進行状況を表示
                ProgressBar1.Value = CInt(lPageCount)

                For Each image As Bitmap In item.ExtractImages()
                    '現在のページから画像を抽出
                    imageIndex += 1
                    wFileName = Path.Combine(iPath2, Path.GetFileNameWithoutExtension(iPath1) + "_" + Format(lPageCount, New String("0"c, lMaxLen)) + "_" & imageIndex & ".png")

                    '選択されていた出力フォーマットで保存
                    Select Case txFormat.Text
                        Case "PNG"
                            image.Save(wFileName, System.Drawing.Imaging.ImageFormat.Png)
                        Case "JPEG"
                            ImageControl.SaveImage(image, wFileName, tbQuality.Value)
                        Case "Bitmap"
                            wFileName = System.IO.Path.ChangeExtension(wFileName, ".bmp")
                            image.Save(wFileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    End Select
                    ' Each extracted bitmap is disposed right after it is saved, so only one image
                    ' is held at a time.
                    image.Dispose()
                Next
            Next
        Finally
            ' 進行状況を消す
            ProgressBar1.Visible = False

            btAbout.Visible = True                          'ボタン表示

            lPdfDoc.Dispose()
        End Try
    End Sub

    Private Sub btSelect_InputPath_Click(sender As Object, e As EventArgs) Handles btSelect_InputPath.Click
        Dim fDialog As New OpenFileDialog()

        '初期値
        fDialog.InitialDirectory = Common1.getLivingPath(txInputPath.Text, "", True)
        If Directory.Exists(fDialog.InitialDirectory) Then
            ' A trailing backslash is added only when the starting directory exists.
            If Strings.Right(fDialog.InitialDirectory, 1) <> "\" Then fDialog.InitialDirectory += "\"
        End If

        'ファイルダイアログを設定する
        fDialog.Filter = "PDFファイル(*.pdf)|*.pdf"
        fDialog.RestoreDirectory = False
        fDialog.CheckFileExists = True
        fDialog.CheckPathExists = True

        If fDialog.ShowDialog() = DialogResult.OK Then
            txInputPath.Text = fDialog.FileName
        End If

        'ダイアログを破棄する
        fDialog.Dispose()
    End Sub

    Private Sub btSelect_OutputPath_Click(sender As Object, e As EventArgs) Handles btSelect_OutputPath.Click
        Dim frm As New FolderBrowserDialog

        'ダイアログ基本設定
        frm.RootFolder = Environment.SpecialFolder.Desktop
        frm.SelectedPath = Common1.getLivingPath(txOutputPath.Text, "", False)
        ' A trailing backslash is appended to the suggested folder whenever one is not already
        ' present.
        If Strings.Right(frm.SelectedPath, 1) <> "\" Then frm.SelectedPath += "\"
        frm.ShowNewFolderButton = True

        'フォルダ選択ダイアログを表示
        If frm.ShowDialog(Me) = DialogResult.OK Then
            'OKボタンがクリックされたとき,選択されたフォルダを表示する
            txOutputPath.Text = frm.SelectedPath
        End If

        'リソースを解放する
        frm.Dispose()
    End Sub

    Private Sub btAbout_Click(sender As Object, e As EventArgs) Handles btAbout.Click
        Dim frm As New F990_Version

        '別のフォームをダイアログ表示にする
        frm.ShowInTaskbar = False
        frm.StartPosition = FormStartPosition.CenterParent
        ' The main form and dropping onto it are blocked while the version dialog is open, and
        ' both are restored after ShowDialog returns.
        Me.AllowDrop = False
        Me.Enabled = False '操作無効

        'VersionInfoをダイアログ表示する
        frm.ShowDialog(Me)

        Me.Enabled = True '操作有効
        Me.AllowDrop = True 'ドラッグイベントを許可する

        frm.Dispose()
    End Sub

    '＝＝＝以下、メインフォーム エクスプローラーからDrag&Dropイベント＝＝＝
    'https://dobon.net/vb/dotnet/control/dragdrop.html#section4

    'OK、Dropイベント発生（取得）
    Private Sub F010_Main_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter
        'オブジェクトがファイルかチェック
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイルならDropを許可する
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外なら許可しない
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'DragDropイベントで処理
    Private Sub F010_Main_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop
        'ドロップされたすべてのファイル名を取得する
        Dim wFile As String
        ' Dropped items are scanned in order with the same rules as the command-line arguments.
        ' The first existing PDF sets the input path, or the first existing folder sets the output
        ' path, and the handler then exits.
        Dim fileName() As String = CType(e.Data.GetData(
                                         DataFormats.FileDrop, False), String())

        '候補の先頭から見てOKの最初の一つを採用する
        For Each wFile In fileName
            'ショートカット対応を追加
            If Path.GetExtension(wFile).ToUpper = ".LNK" Then
                If File.Exists(wFile) Then
                    wFile = Shortcut.getShortcutPath(wFile)
                Else
                    ' A shortcut whose .lnk file no longer exists is skipped.
                    Continue For        'ループ先頭に行く（実体ファイルがなく、ショートカットの場合）
                End If
            End If

            Select Case True
                Case File.Exists(wFile)
                    If Path.GetExtension(wFile).ToUpper = ".PDF" Then
                        txInputPath.Text = wFile                                                 '入力ファイルと項目設定と行数を表示
                        Exit Sub
                    End If
                Case Directory.Exists(wFile)
                    txOutputPath.Text = wFile                 '入力ファイルと項目設定と行数を表示
                    Exit Sub
            End Select
        Next
    End Sub
End Class
