' Stand-in for the part of Spire.Pdf that F010_Main.getImageFromPDF calls. That library is not
' served here; the PDF is read by PdfPig instead.
Namespace Global.Spire.Pdf

    Public Class PdfDocument
        Implements IDisposable

        Private mDocument As UglyToad.PdfPig.PdfDocument

        Public ReadOnly Property Pages As New List(Of PdfPageBase)

        Public Sub LoadFromFile(iPath As String)
            mDocument = UglyToad.PdfPig.PdfDocument.Open(iPath)
            For Each wPage In mDocument.GetPages()
                Pages.Add(New PdfPageBase(wPage))
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If mDocument IsNot Nothing Then mDocument.Dispose()
        End Sub
    End Class

    Public Class PdfPageBase

        Private ReadOnly mPage As UglyToad.PdfPig.Content.Page

        Friend Sub New(iPage As UglyToad.PdfPig.Content.Page)
            mPage = iPage
        End Sub

        ' Every image of the page, in the order the page draws them, as Bitmaps.
        Public Function ExtractImages() As Image()
            Dim wImages As New List(Of Image)
            For Each wImage In mPage.GetImages()
                Dim wBytes() As Byte = Nothing
                ' PdfPig cannot turn a JPEG (DCT) image into PNG; its raw bytes are the JPEG file.
                If Not wImage.TryGetPng(wBytes) Then wBytes = wImage.RawMemory.ToArray()
                ' The Bitmap keeps reading its stream, so the stream is left open.
                wImages.Add(New Bitmap(New IO.MemoryStream(wBytes)))
            Next
            Return wImages.ToArray()
        End Function
    End Class

End Namespace
