Imports System.Drawing.Imaging
Imports System.Drawing

Module ImageProcessing

    ''' <summary>
    ''' Saves an image as a jpeg image, with the given quality
    ''' </summary>
    ''' <param name="path">Path to which the image would be saved.</param>
    ''' <param name="img">The image to save.</param>
    ''' <param name="quality">An integer from 0 to 100, with 100 being the
    ''' highest quality</param>
    Public Sub SaveJpeg(ByVal path As String, ByVal img As Image, ByVal quality As Long)
        ' Values out of range are rejected before any file is written.
        If quality < 0 OrElse quality > 100 Then
            Throw New ArgumentOutOfRangeException("quality must be between 0 and 100.")
        End If

        ' Encoder parameter for image quality 
        Dim qualityParam As New EncoderParameter(Encoder.Quality, quality)

        ' Jpeg image codec 
        Dim jpegCodec As ImageCodecInfo = GetEncoderInfo("image/jpeg")

        ' Only the quality parameter is passed to the encoder.
        Dim encoderParams As New EncoderParameters(1)
        encoderParams.Param(0) = qualityParam
        img.Save(path, jpegCodec, encoderParams)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no installed encoder has exactly this MIME type.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns a copy of a part of the bitmap.
    ''' </summary>
    ''' <param name="srcBitmap">Bitmap object specifying the source bitmap.</param>
    ''' <param name="cropX">An integer representing the x-coordinate of the cropping rectangle.</param>
    ''' <param name="cropY">An integer representing the y-coordinate of the cropping rectangle.</param>
    ''' <param name="cropWidth">An integer representing the width of the cropping rectangle.</param>
    ''' <param name="cropHeight">An integer representing the height of the cropping rectangle.</param>
    Public Function CropBitmap(ByVal srcBitmap As Bitmap, ByVal cropX As Integer, ByVal cropY As Integer, ByVal cropWidth As Integer, ByVal cropHeight As Integer) As Bitmap
        ' The new bitmap is 32bpp ARGB, so any part outside the source stays transparent.
        Dim CroppedBitmap As New Bitmap(cropWidth, cropHeight)
        Dim g As Graphics = Graphics.FromImage(CroppedBitmap)
        ' Source and target rectangles are the same size, so pixels copy unscaled. For example,
        ' cropX 10 with width 50 takes columns 10 to 59.
        g.DrawImage(srcBitmap, New Rectangle(0, 0, cropWidth, cropHeight), cropX, cropY, cropWidth, cropHeight, GraphicsUnit.Pixel)
        g.Dispose()
        ' The caller owns the returned bitmap and should dispose it.
        Return CroppedBitmap
    End Function

End Module
