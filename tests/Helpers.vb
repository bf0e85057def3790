' What the tests share: the settings folder, the main window, message boxes answered, and the
' PDFs and shortcuts that the tests drop or extract.
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Writer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest

    ' On Windows the system sets AppData; here the tests point it at a folder of their own.
    Sub New()
        Environment.SetEnvironmentVariable("AppData", Path.Combine(Path.GetTempPath(), "EIFP.Tests"))
    End Sub

    Friend Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "EIFP.Tests", Guid.NewGuid().ToString("N"))).FullName
    End Function

    Friend Shared Function ShowMain(Optional iMain As F010_Main = Nothing) As F010_Main
        iMain = If(iMain, New F010_Main)
        iMain.Show()
        Application.DoEvents()
        Return iMain
    End Function

    ' Two pages: page 1 holds a PNG of 8x8 and a JPEG of 12x6, page 2 a PNG of 5x9.
    Friend Shared Function MakePdf(iFolder As String, iName As String) As String
        Dim wBuilder As New PdfDocumentBuilder()
        Dim wPage As PdfPageBuilder = wBuilder.AddPage(UglyToad.PdfPig.Content.PageSize.A4)
        Dim wPath As String = Path.Combine(iFolder, iName & ".pdf")

        wPage.AddPng(ImageBytes(8, 8, Imaging.ImageFormat.Png), New PdfRectangle(10, 10, 90, 90))
        wPage.AddJpeg(ImageBytes(12, 6, Imaging.ImageFormat.Jpeg), New PdfRectangle(100, 10, 220, 70))
        wBuilder.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddPng(ImageBytes(5, 9, Imaging.ImageFormat.Png), New PdfRectangle(10, 10, 60, 100))
        File.WriteAllBytes(wPath, wBuilder.Build())
        Return wPath
    End Function

    Private Shared Function ImageBytes(iWidth As Integer, iHeight As Integer, iFormat As Imaging.ImageFormat) As Byte()
        Using wBitmap As New Bitmap(iWidth, iHeight), wStream As New MemoryStream()
            Graphics.FromImage(wBitmap).Clear(Color.SteelBlue)
            wBitmap.Save(wStream, iFormat)
            Return wStream.ToArray()
        End Using
    End Function

    ' A shortcut in the Shell Link binary format: the header with HasLinkTargetIDList and
    ' HasLinkInfo, an item-ID list to be skipped, then a LinkInfo whose LocalBasePath (the folder)
    ' and CommonPathSuffix (the name) make up the target.
    Friend Shared Function MakeShortcut(iFolder As String, iName As String) As String
        Dim wPath As String = Path.Combine(iFolder, iName & ".lnk")
        Dim wBase() As Byte = Text.Encoding.Default.GetBytes(iFolder & Path.DirectorySeparatorChar & vbNullChar)
        Dim wSuffix() As Byte = Text.Encoding.Default.GetBytes(iName & ".pdf" & vbNullChar)

        Using wWriter As New BinaryWriter(File.Create(wPath))
            wWriter.Write(&H4C)                     'HeaderSize
            wWriter.Write(New Byte(15) {})          'LinkCLSID
            wWriter.Write(3)                        'LinkFlags
            wWriter.Write(New Byte(51) {})
            wWriter.Write(CShort(4))                'IDListSize
            wWriter.Write(New Byte(3) {})
            wWriter.Write(&H1C + wBase.Length + wSuffix.Length)
            For Each wValue As Integer In {&H1C, 1, 0, &H1C, 0, &H1C + wBase.Length}
                wWriter.Write(wValue)               'LinkInfo's header, from LinkInfoHeaderSize on
            Next
            wWriter.Write(wBase)
            wWriter.Write(wSuffix)
        End Using
        Return wPath
    End Function

End Class

' Answers every message box shown while it lives and keeps their texts. Mono's message box is a
' form that holds its text in the field msgbox_text.
Friend Class MessageBoxes
    Implements IDisposable

    Friend ReadOnly Texts As New List(Of String)
    Private ReadOnly mAnswer As DialogResult
    Private WithEvents mTimer As New Timer With {.Interval = 50, .Enabled = True}

    Sub New(iAnswer As DialogResult)
        mAnswer = iAnswer
    End Sub

    Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        For Each wBox In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None).ToList()
            Texts.Add(CStr(wBox.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(wBox)))
            wBox.DialogResult = mAnswer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
