''' <summary>
''' Drives the main window through its controls as a user would, then checks the files on disk, the
''' field contents and the message-box texts. Each test opens a fresh window with ShowMain, works in
''' its own NewFolder and closes the window at the end. Runs that show a message box wrap the click
''' in a MessageBoxes, so the modal box gets answered and its text kept.
''' </summary>
Public Class MainWindowTests
    Inherits FormTest

    ''' <summary>
    ''' Each row pairs the name chosen in txFormat with the extension expected on every output file.
    ''' </summary>
    <Theory>
    <InlineData("PNG", ".png")>
    <InlineData("JPEG", ".jpg")>
    <InlineData("Bitmap", ".bmp")>
    Public Sub RunSavesEveryImageOfEachPageInTheChosenFormat(iFormat As String, iExtension As String)
        Dim wFolder As String = NewFolder()
        Dim wMain As F010_Main = ShowMain()
        ' Maps an extension to the ImageFormat whose Guid the saved file's RawFormat must match,
        ' so a file with the right extension but another encoding still fails.
        Dim wFormats As New Dictionary(Of String, Imaging.ImageFormat) From {
            {".png", Imaging.ImageFormat.Png}, {".jpg", Imaging.ImageFormat.Jpeg}, {".bmp", Imaging.ImageFormat.Bmp}}

        wMain.txInputPath.Text = MakePdf(wFolder, "doc")
        wMain.txOutputPath.Text = wFolder
        wMain.txFormat.SelectedItem = iFormat
        ' The box is answered No, and the assertion allows exactly one box, the completion box, so
        ' any warning or error box would fail the test.
        Using wBoxes As New MessageBoxes(DialogResult.No)
            wMain.btRun.PerformClick()
            Assert.Equal({"完了しました。" & vbLf & "出力フォルダを開きますか。"}, wBoxes.Texts)
        End Using
        wMain.Close()

        ' MakePdf named the file doc.pdf, so the images land in the subfolder doc, named as
        ' name_page_image; for example, the JPEG, second image on page 1, becomes doc_1_2.
        Dim wOutput As String = Path.Combine(wFolder, "doc")
        ' Both lists are sorted by name first, since GetFiles gives no fixed order.
        Assert.Equal({"doc_1_1", "doc_1_2", "doc_2_1"}.Select(Function(n) n & iExtension),
                     Directory.GetFiles(wOutput).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' The sizes are those MakePdf drew, so each image must keep its pixel size whatever format
        ' it is saved in.
        For Each wExpected In {("doc_1_1", New Size(8, 8)), ("doc_1_2", New Size(12, 6)), ("doc_2_1", New Size(5, 9))}
            Using wImage As Image = Image.FromFile(Path.Combine(wOutput, wExpected.Item1 & iExtension))
                Assert.Equal(wExpected.Item2, wImage.Size)
                Assert.Equal(wFormats(iExtension).Guid, wImage.RawFormat.Guid)
            End Using
        Next
    End Sub

    ' Raises the form's DragDrop as a drop from the file manager does.
    Private Class DropTarget
        Inherits F010_Main

        ''' <summary>
        ''' OnDragDrop is Protected on the form, hence this subclass; the FileDrop data holds the
        ''' paths as a string array.
        ''' </summary>
        Friend Sub Drop(ParamArray iPaths() As String)
            OnDragDrop(New DragEventArgs(New DataObject(DataFormats.FileDrop, iPaths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        End Sub
    End Class

    <Fact>
    Public Sub DroppedPdfFolderAndShortcutSetTheFields()
        Dim wFolder As String = NewFolder()
        Dim wPdf As String = MakePdf(wFolder, "doc")
        Dim wMain As DropTarget = CType(ShowMain(New DropTarget), DropTarget)

        wMain.txInputPath.Text = ""
        ' One drop of three paths: a shortcut that does not exist, a folder and a PDF. Afterwards
        ' the output field holds the folder but the input field stays empty; only the later drop
        ' of the PDF alone fills it.
        wMain.Drop(Path.Combine(wFolder, "missing.lnk"), wFolder, wPdf)
        Assert.Equal(wFolder, wMain.txOutputPath.Text)
        Assert.Equal("", wMain.txInputPath.Text)
        wMain.Drop(wPdf)
        Assert.Equal(wPdf, wMain.txInputPath.Text)
        wMain.txInputPath.Text = ""
        ' The shortcut's LinkInfo joins wFolder and a separator with doc.pdf, so resolving it must
        ' give exactly the path of wPdf.
        wMain.Drop(MakeShortcut(wFolder, "doc"))
        Assert.Equal(wPdf, wMain.txInputPath.Text)
        wMain.Close()
    End Sub

    <Fact>
    Public Sub QualityBarIsEnabledForJpegOnly()
        Dim wMain As F010_Main = ShowMain()

        ' Selecting the item alone switches the bar; its label takes Label3's colour when on and
        ' grey 204,204,204 when off.
        wMain.txFormat.SelectedItem = "JPEG"
        Assert.True(wMain.tbQuality.Enabled)
        Assert.Equal(wMain.Label3.ForeColor, wMain.laQuality.ForeColor)
        wMain.txFormat.SelectedItem = "PNG"
        Assert.False(wMain.tbQuality.Enabled)
        Assert.Equal(Color.FromArgb(204, 204, 204), wMain.laQuality.ForeColor)
        wMain.Close()
    End Sub

    <Fact>
    Public Sub RunWithEmptyFieldsListsBothProblems()
        Dim wMain As F010_Main = ShowMain()
        ' A snapshot of the working folder's subfolders, to show that a refused run creates none.
        Dim wFolders() As String = Directory.GetDirectories(Environment.CurrentDirectory)

        wMain.txInputPath.Text = ""
        wMain.txOutputPath.Text = ""
        ' Both missing-path messages must come in one box, and the refused-folder message must not
        ' be added when the output is empty.
        Using wBoxes As New MessageBoxes(DialogResult.OK)
            wMain.btRun.PerformClick()
            Assert.Single(wBoxes.Texts)
            Assert.Contains("入力ファイルが存在しません", wBoxes.Texts(0))
            Assert.Contains("出力フォルダが存在しません", wBoxes.Texts(0))
            Assert.DoesNotContain("この出力フォルダは指定できません", wBoxes.Texts(0))
        End Using
        Assert.True(wMain.AllowDrop)
        Assert.Equal(wFolders, Directory.GetDirectories(Environment.CurrentDirectory))
        wMain.Close()
    End Sub

    <Fact>
    Public Sub RunWithACorruptPdfGivesTheWindowBack()
        Dim wFolder As String = NewFolder()
        Dim wMain As F010_Main = ShowMain()

        wMain.txInputPath.Text = Path.Combine(wFolder, "doc.pdf")
        File.WriteAllText(wMain.txInputPath.Text, "not a PDF")
        wMain.txOutputPath.Text = wFolder
        ' The unreadable file's exception escapes PerformClick, yet the Run button and dropping
        ' must both be on again afterwards.
        Assert.ThrowsAny(Of Exception)(Sub() wMain.btRun.PerformClick())
        Assert.True(wMain.btRun.Enabled)
        Assert.True(wMain.AllowDrop)
        wMain.Close()
    End Sub

    <Theory>
    <InlineData("doc")>
    <InlineData("doc/sub")>
    Public Sub RunRefusesAnOutputWhoseSubfolderHoldsThePdf(iPdfFolder As String)
        Dim wFolder As String = NewFolder()
        Dim wMain As F010_Main = ShowMain()

        ' The PDF sits in wFolder/doc or wFolder/doc/sub while the output is wFolder, so the
        ' subfolder doc that output goes to holds the PDF or contains its folder.
        wMain.txInputPath.Text = MakePdf(Directory.CreateDirectory(Path.Combine(wFolder, iPdfFolder)).FullName, "doc")
        wMain.txOutputPath.Text = wFolder
        Using wBoxes As New MessageBoxes(DialogResult.OK)
            wMain.btRun.PerformClick()
            Assert.Single(wBoxes.Texts)
            Assert.Contains("この出力フォルダは指定できません", wBoxes.Texts(0))
            Assert.DoesNotContain("存在しません", wBoxes.Texts(0))
        End Using
        ' The PDF must still exist after the refusal.
        Assert.True(File.Exists(wMain.txInputPath.Text))
        wMain.Close()
    End Sub

End Class
