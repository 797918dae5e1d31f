Imports System.Runtime.InteropServices
Imports System.Text

Public Class ImageTests

    <Fact>
    Sub OpeningAnImageShowsItAndPointsTheDialogsAtItsFolder()
        ' RunOnUiThread runs the body on a new STA thread, so App.Form1 and the other default
        ' forms are fresh instances for this test.
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim file As String = WriteImage("photo.bmp", 64, 48)
                          ' loadImage is called directly, without the open-file dialog, and is
                          ' expected to update the canvas, the image window and the dialogs'
                          ' starting folder together.
                          WebSlicer.Module1.loadImage(file)
                          Assert.Equal(New Size(64, 48), App.Form1.PictureBox1.Image.Size)
                          ' The canvas control is sized to the image, 64 x 48, and not only given
                          ' the bitmap.
                          Assert.Equal(New Size(64, 48), App.Form1.PictureBox1.Size)
                          Assert.Equal(New Size(64, 48), App.winImage.PictureBox1.Image.Size)
                          ' The expected folder ends with a separator: for a file in folder D,
                          ' InitialDirectory must be D followed by one separator character.
                          Assert.Equal(Path.GetDirectoryName(file) & Path.DirectorySeparatorChar, App.Form1.OpenFileDialog2.InitialDirectory)
                          ' The canvas Tag is expected to hold the full path of the open image.
                          Assert.Equal(file, App.Form1.PictureBox1.Tag)
                      End Sub)
    End Sub

    <Fact>
    Sub DroppedImageFileIsOpened()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim file As String = WriteImage("dropped.png", 30, 20)
                          ' The shell's drop block: a 20-byte header whose first field is the offset of
                          ' the NUL-terminated names, the list ending with an empty name.
                          Dim names() As Byte = Encoding.UTF8.GetBytes(file & vbNullChar & vbNullChar)
                          ' The header is the 20-byte DROPFILES layout: a 4-byte offset to the
                          ' names, an 8-byte drop point, and two 4-byte flags.
                          Dim block As IntPtr = Marshal.AllocHGlobal(20 + names.Length)
                          ' The offset field is 20 and the other 16 header bytes are zero. The
                          ' zero wide-character flag makes the names single-byte text, which UTF-8
                          ' matches for a plain ASCII temp path.
                          Marshal.Copy(BitConverter.GetBytes(20).Concat(New Byte(15) {}).Concat(names).ToArray(), 0, block, 20 + names.Length)
                          ' The drop block goes in WParam, where WM_DROPFILES carries its handle.
                          Dim m As Message = Message.Create(App.Form1.Handle, WebSlicer.Form1.WM_DROPFILES, block, IntPtr.Zero)
                          ' Returning True from PreFilterMessage means the form handled the drop
                          ' and the message is not dispatched further.
                          Assert.True(App.Form1.PreFilterMessage(m))
                          Assert.Equal(New Size(30, 20), App.Form1.PictureBox1.Image.Size)
                          Assert.Equal(New Size(30, 20), App.winImage.PictureBox1.Image.Size)
                      End Sub)
    End Sub

    ''' <summary>
    ''' A Photoshop file of the given mode (1 grayscale, 3 RGB) whose channel data is written raw or
    ''' with PackBits, one literal run a row.
    ''' </summary>
    Private Shared Function WritePsd(ByVal mode As Short, ByVal rle As Boolean, ByVal width As Integer, ByVal height As Integer, ByVal planes()() As Byte) As String
        ' Builds the file in memory; be16 and be32 append big-endian integers, as PSD requires.
        Dim b As New List(Of Byte)
        Dim be16 = Sub(v As Integer) b.AddRange({CByte(v >> 8 And 255), CByte(v And 255)})
        Dim be32 = Sub(v As Integer) b.AddRange({CByte(v >> 24 And 255), CByte(v >> 16 And 255), CByte(v >> 8 And 255), CByte(v And 255)})
        b.AddRange(Encoding.ASCII.GetBytes("8BPS"))
        ' Header: version 1, six reserved bytes, the channel count, height before width, 8 bits
        ' per channel, and the colour mode.
        be16(1) : b.AddRange(New Byte(5) {}) : be16(planes.Length) : be32(height) : be32(width) : be16(8) : be16(mode)
        ' Empty colour-mode data, an image-resources section holding four zero bytes, and an empty
        ' layer and mask section.
        be32(0) : be32(4) : be32(0) : be32(0)
        ' Compression 1 is PackBits and 0 is raw.
        be16(If(rle, 1, 0))
        If rle Then
            For Each p In planes
                ' The PackBits row-length table has one 16-bit count for each row of each channel.
                ' Each count is width + 1: one header byte plus width literal bytes.
                For y As Integer = 0 To height - 1 : be16(width + 1) : Next
            Next
        End If
        For Each p In planes
            For y As Integer = 0 To height - 1
                ' A PackBits header n from 0 to 127 copies the next n + 1 bytes literally. Width -
                ' 1 therefore covers the whole row, which limits width to 128.
                If rle Then b.Add(CByte(width - 1))
                ' Each plane is a row-major byte array, so row y is bytes y*width through y*width
                ' + width - 1.
                b.AddRange(p.Skip(y * width).Take(width))
            Next
        Next
        ' WriteImage is called only for its fresh empty folder; the PSD is written beside the 1 x
        ' 1 PNG it leaves there.
        Dim file As String = Path.Combine(Path.GetDirectoryName(WriteImage("x.png", 1, 1)), "layers.psd")
        IO.File.WriteAllBytes(file, b.ToArray())
        Return file
    End Function

    <Fact>
    Sub PhotoshopFilesOpenRawAndRle()
        RunOnUiThread(Sub()
                          StartProgram()
                          ' Planes are R, G and B for a 3 x 2 image. Pixel (2,1) is index 1*3+2 =
                          ' 5 in each plane, giving (30,60,90).
                          WebSlicer.Module1.loadImage(WritePsd(3, False, 3, 2, {New Byte() {255, 0, 0, 10, 20, 30}, New Byte() {0, 255, 0, 40, 50, 60}, New Byte() {0, 0, 255, 70, 80, 90}}))
                          Dim img As Bitmap = App.Form1.PictureBox1.Image
                          Assert.Equal(New Size(3, 2), img.Size)
                          Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), img.GetPixel(0, 0).ToArgb())
                          Assert.Equal(Color.FromArgb(30, 60, 90).ToArgb(), img.GetPixel(2, 1).ToArgb())

                          ' A 2 x 2 grayscale PackBits file. Pixel (0,1) is index 2, the value
                          ' 200, expected as grey (200,200,200).
                          WebSlicer.Module1.loadImage(WritePsd(1, True, 2, 2, {New Byte() {0, 128, 200, 255}}))
                          img = App.Form1.PictureBox1.Image
                          Assert.Equal(New Size(2, 2), App.winImage.PictureBox1.Image.Size)
                          Assert.Equal(Color.FromArgb(200, 200, 200).ToArgb(), img.GetPixel(0, 1).ToArgb())
                      End Sub)
        ' Runs outside the UI thread, where no form is involved. A nonzero result from Load is
        ' expected for a PNG, which lacks the PSD signature.
        Assert.NotEqual(0, New SimplePsd.CPSD().Load(WriteImage("not-a-psd.png", 2, 2)))
    End Sub

    <Fact>
    Sub PreviewShowsTheEncodedSliceAndItsSize()
        RunOnUiThread(Sub()
                          StartWithImage(120, 80)
                          ' The stored Width 39 and Height 29 mean a 40 x 30 pixel slice.
                          SetSlices({New Rectangle(10, 10, 39, 29)}, {"Slice_1|PNG 8Bit|256"})
                          App.Form1.activeSlice = 1
                          WebSlicer.Threading.slicePreview(True)
                          ' The preview bitmap has the slice's pixel size, 40 x 30, not the stored
                          ' one.
                          Assert.Equal(New Size(40, 30), App.WinPreview.PictureBox1.Image.Size)
                          ' RawFormat Png shows the preview was decoded from the PNG-encoded
                          ' bytes, not copied from the canvas.
                          Assert.Equal(Imaging.ImageFormat.Png.Guid, App.WinPreview.PictureBox1.Image.RawFormat.Guid)
                          Assert.Equal(New Size(40, 30), App.WinPreview.ClientSize)
                          Assert.Equal("WebSlicer - Slice_1 - PNG 8Bit - 40 x 30", App.WinPreview.Text)
                          ' Only the shape of the size label is checked, because the encoded byte
                          ' count depends on the encoder.
                          Assert.Matches("^Size: [0-9.,]+ Kb$", App.Form1.wndSlicePropertiesDock.lblFileSize.Text)
                      End Sub)
    End Sub

    <Fact>
    Sub ZoomScalesTheCanvasFromTheUnscaledImage()
        RunOnUiThread(Sub()
                          StartWithImage(50, 40)
                          ' Zoom in doubles the canvas bitmap, 50 x 40 to 100 x 80, and the
                          ' new-slice tool is disabled while zoomed.
                          App.Form1.mnuZoomIn.PerformClick()
                          Assert.Equal(New Size(100, 80), App.Form1.PictureBox1.Image.Size)
                          Assert.False(App.Form1.btnNewSlice.Enabled)
                          App.Form1.btnZoomReset.PerformClick()
                          ' Reset restores exactly 50 x 40, so the canvas is rebuilt from the
                          ' unscaled image and not scaled back down.
                          Assert.Equal(New Size(50, 40), App.Form1.PictureBox1.Image.Size)
                          Assert.Equal("100%", App.Form1.txtZoomFactor.Text)
                      End Sub)
    End Sub

End Class
