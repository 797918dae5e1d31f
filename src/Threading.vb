' Previews the selected slice and reports its encoded size. slicePreview crops the slice from the
' main image into the slice window. It encodes the crop to a temp file using the format named in
' the slice's pipe-separated details, then shows the file size in the properties dock. With
' showOutput, the file opens in a preview window and is then deleted.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Threading
Imports ImageManipulation


Module Threading
    Public SliceThread As New Thread(AddressOf slicePreview)

    Public Sub slicePreview(Optional ByVal showOutput As Boolean = False)
        If IsNothing(Form1.activeSlice) Then Exit Sub
        ' Index 0 counts as no slice selected.
        If Form1.activeSlice = 0 Then Exit Sub

        ' Areas are inclusive: a width of 9 crops 10 pixels.
        winSlice.PictureBox1.Image = CropBitmap(CType(winImage.PictureBox1.Image, Bitmap), Form1.SliceAreas(Form1.activeSlice).X, Form1.SliceAreas(Form1.activeSlice).Y, Form1.SliceAreas(Form1.activeSlice).Width + 1, Form1.SliceAreas(Form1.activeSlice).Height + 1)

        Dim temppath As String = ""
        ' parts(1) picks the format and parts(2) supplies its numeric setting.
        Dim parts() As String = Split(Form1.SliceDetails(Form1.activeSlice), "|")

        ' The placeholder stays if no format branch matches, and temppath then remains empty.
        Form1.wndSlicePropertiesDock.lblFileSize.Text = "Size:  -- Kb"

        If parts(1) = "Jpeg" Then
            SaveJpeg(Form1.appDataPath & "\temp.jpg", winSlice.PictureBox1.Image, CLng(parts(2)))
            ' A GetFileSize result of 5120 shows as "Size: 5.00 Kb".
            Form1.wndSlicePropertiesDock.lblFileSize.Text = "Size: " & FormatNumber(GetFileSize(Form1.appDataPath & "\temp.jpg") / 1024, 2) & " Kb"
            temppath = Form1.appDataPath & "\temp.jpg"
        End If

        If parts(1) = "GIF" Then
            ' Passes one less than parts(2): "256" gives 255, the value the PNG 8Bit branch
            ' hardcodes.
            Dim quantizer As ImageManipulation.OctreeQuantizer = New ImageManipulation.OctreeQuantizer(CInt(parts(2) - 1), 8)
            Dim bmp As Bitmap = quantizer.Quantize(winSlice.PictureBox1.Image)

            bmp.Save(Form1.appDataPath & "\temp.gif", ImageFormat.Gif)
            bmp.Dispose()
            Form1.wndSlicePropertiesDock.lblFileSize.Text = "Size: " & FormatNumber(GetFileSize(Form1.appDataPath & "\temp.gif") / 1024, 2) & " Kb"
            temppath = Form1.appDataPath & "\temp.gif"
        End If

        If parts(1) = "PNG 8Bit" Then
            Dim quantizer As ImageManipulation.OctreeQuantizer = New ImageManipulation.OctreeQuantizer(255, 8)
            Dim bmp As Bitmap = quantizer.Quantize(winSlice.PictureBox1.Image)

            bmp.Save(Form1.appDataPath & "\temp.png", ImageFormat.Png)
            bmp.Dispose()
            Form1.wndSlicePropertiesDock.lblFileSize.Text = "Size: " & FormatNumber(GetFileSize(Form1.appDataPath & "\temp.png") / 1024, 2) & " Kb"
            temppath = Form1.appDataPath & "\temp.png"
        End If

        If parts(1) = "PNG 24Bit" Then
            ' Saved unquantized and not disposed, since this bitmap is still shown in the slice
            ' window.
            Dim bmp As Bitmap = CType(winSlice.PictureBox1.Image, Bitmap)

            bmp.Save(Form1.appDataPath & "\temp.png", ImageFormat.Png)
            Form1.wndSlicePropertiesDock.lblFileSize.Text = "Size: " & FormatNumber(GetFileSize(Form1.appDataPath & "\temp.png") / 1024, 2) & " Kb"
            temppath = Form1.appDataPath & "\temp.png"
        End If

        If showOutput = True Then
            WinPreview.PictureBox1.Load(temppath)
            WinPreview.ClientSize = New Size(Form1.SliceAreas(Form1.activeSlice).Width + 1, Form1.SliceAreas(Form1.activeSlice).Height + 1)
            WinPreview.Text = "WebSlicer - " & parts(0) & " - " & parts(1) & " - " & Form1.SliceAreas(Form1.activeSlice).Width + 1 & " x " & Form1.SliceAreas(Form1.activeSlice).Height + 1
            WinPreview.Show()

            ' Deleted only after Load has read it; without showOutput the temp file remains.
            DeleteFile(temppath)
        End If


    End Sub
End Module
