' Saves bitmaps as JPEG at a chosen quality and looks up installed GDI+ encoders by MIME type or
' by image format. SaveImage uses the MIME lookup to get both the codec and its file extension.
Imports System.Drawing.Imaging

''' <summary>
''' Bitmapに変換した画像についてサイズの縮小処理等を行うクラス.
''' </summary>
Module ImageControl
    ''' <summary>
    ''' サイズを縮小した画像をJPEG形式で保存する.
    ''' </summary>
    ''' <param name="iBmp">対象の画像.</param>
    ''' <param name="iPath1">保存先のフルパス.</param>
    ''' <param name="iQuality">保存画像の品質.</param>
    Public Sub SaveImage(iBmp As Bitmap, iPath1 As String, iQuality As Long)
        ' jpgで保存
        Dim ep As New EncoderParameters(1)
        Dim p1 As New EncoderParameter(Encoder.Quality, iQuality)

        ep.Param(0) = p1
        Dim ieInfo As ImageCodecInfo = GetEncoderInfo("image/jpeg")
        ' FilenameExtension is a semicolon list such as "*.JPG;*.JPEG". Its first entry becomes
        ' ".jpg" and replaces the extension of iPath1, so "out.png" is saved as "out.jpg".
        Dim ext As String = ieInfo.FilenameExtension.Split(";")(0)

        ext = IO.Path.GetExtension(ext).ToLower()
        Dim path = IO.Path.ChangeExtension(iPath1, ext)
        Try
            iBmp.Save(path, ieInfo, ep)
        Finally
            ' Only the encoder parameters are disposed here; the bitmap stays owned by the caller.
            ep.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' mimeTypeから、ImageCodecInfoを返す
    ''' </summary>
    ''' <param name="mimeType"></param>
    ''' <returns></returns>
    Public Function GetEncoderInfo(mimeType As String) As ImageCodecInfo
        Dim imageEncoders As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()

        ' Both overloads scan the installed encoders in order and return the first match, or
        ' Nothing when none matches.
        For Each enc As ImageCodecInfo In imageEncoders
            If enc.MimeType = mimeType Then
                Return enc
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' ImageFormatから、ImageCodecInfoを返す
    ''' </summary>
    ''' <param name="f"></param>
    ''' <returns></returns>
    Public Function GetEncoderInfo(f As ImageFormat) As ImageCodecInfo
        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()

        For Each codec As ImageCodecInfo In codecs
            If codec.FormatID = f.Guid Then
                Return codec
            End If
        Next
        Return Nothing
    End Function

End Module
