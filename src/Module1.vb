' Loads an image into two picture boxes, keeps a set of rectangular slices over it, and saves,
' restores and exports those slices. The slices live on Form1 as parallel arrays SliceAreas and
' SliceDetails, indexed from 1 with slot 0 unused, plus sliceCount and activeSlice; each details
' string is pipe-separated name, format and value, and each stored Width and Height is one less
' than the slice's pixel size. winImage holds the unscaled image that export, zoom and layout
' saving read, while Form1 shows that image or a zoomed copy of it. Layout files hold one line per
' slice and are tied to the current image through sliceFilename, which loading an image clears
' before offering a companion .slice file. loadSliceLayout and a confirmed ClearAllSlices refresh
' the list through updateSliceList and repaint Form1's picture box, and preferences and window
' bounds round-trip through the current user's registry.
Imports System.IO
Imports ImageManipulation

Module Module1

    ''' <summary>
    ''' Path of the layout file tied to the current image; loadImage clears it, loadSliceLayout and
    ''' saveSliceLayout set it, and an empty value makes saveSliceLayout ask for a name.
    ''' </summary>
    Public sliceFilename As String = ""
    ''' <summary>
    ''' Divisor that turns picture box coordinates into unscaled image coordinates in
    ''' drawMagnificationWindow and verifySliceLocation; no method in this module assigns it, and
    ''' inside ZoomImage the parameter of the same name hides it.
    ''' </summary>
    Public zoomFactor As Integer = 1

    ''' <summary>
    ''' Reads preferences and window bounds from the current user's key; if the key does not exist
    ''' the window keeps its current bounds, and any preference still empty afterwards, from a
    ''' missing key or a missing value, falls back to the defaults below.
    ''' </summary>
    Public Sub loadSettings()
        Dim key As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\GarbeVo\Web Slicer", True)
        If Not key Is Nothing Then
            preferences.cboDefaultSliceFormat.Text = key.GetValue("DefaultSliceFormat", "")
            preferences.cboDefaultGIFColors.Text = key.GetValue("DefaultGifColours", "")
            preferences.cboDefaultJpegCompression.Text = key.GetValue("DefaultJpegCompression", "")
            preferences.cboDrawingMode.Text = key.GetValue("DrawingMode", "")

            ' GetValue returns an Object that is converted to the Integer property, with 10, 10,
            ' 600 and 500 used only when that value is missing.
            Form1.Top = key.GetValue("FormTop", 10)
            Form1.Left = key.GetValue("FormLeft", 10)
            Form1.Width = key.GetValue("FormWidth", 600)
            Form1.Height = key.GetValue("FormHeight", 500)
            key.Close()
        End If

        If preferences.cboDefaultSliceFormat.Text = "" Then preferences.cboDefaultSliceFormat.Text = "Jpeg"
        If preferences.cboDefaultJpegCompression.Text = "" Then preferences.cboDefaultJpegCompression.Text = "85"
        If preferences.cboDefaultGIFColors.Text = "" Then preferences.cboDefaultGIFColors.Text = "256"
        If preferences.cboDrawingMode.Text = "" Then preferences.cboDrawingMode.Text = "Revert to Pointer after drawing slice"

    End Sub
    ''' <summary>
    ''' CreateSubKey opens the key or creates it, so the first save also creates the key
    ''' loadSettings reads; the value names here must match those in loadSettings for a round trip.
    ''' </summary>
    Public Sub saveSettings()
        Dim key As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\GarbeVo\Web Slicer")
        key.SetValue("FormTop", Form1.Top)
        key.SetValue("FormLeft", Form1.Left)
        key.SetValue("FormWidth", Form1.Width)
        key.SetValue("FormHeight", Form1.Height)
        key.SetValue("DefaultSliceFormat", preferences.cboDefaultSliceFormat.Text)
        key.SetValue("DefaultGifColours", preferences.cboDefaultGIFColors.Text)
        key.SetValue("DefaultJpegCompression", preferences.cboDefaultJpegCompression.Text)
        key.SetValue("DrawingMode", preferences.cboDrawingMode.Text)
        key.Close()
        key = Nothing
    End Sub
    ''' <summary>
    ''' Shows the open dialog, then puts the chosen file into both picture boxes as one shared Image
    ''' object, which ZoomImage later replaces on Form1 only.
    ''' </summary>
    Public Sub loadImage()

        Form1.OpenFileDialog1.ShowDialog()
        Dim filename As String = Form1.OpenFileDialog1.FileName

        ' Comparing a String with Nothing in VB is also true for an empty string, so an empty file
        ' name ends here.
        If filename = Nothing Then Exit Sub

        If LCase(filename).EndsWith(".psd") = True Then
            Dim loadResult As Integer
            Dim oImage As SimplePsd.CPSD = New SimplePsd.CPSD

            ' Only a result of 0 from the PSD reader replaces the displayed image.
            loadResult = oImage.Load(filename)
            If loadResult = 0 Then

                ' FromHbitmap builds a GDI+ bitmap from the GDI handle the PSD reader returns.
                Form1.PictureBox1.Image = Image.FromHbitmap(oImage.GetHBitmap())
                winImage.PictureBox1.Image = Form1.PictureBox1.Image
                Form1.PictureBox1.Width = Form1.PictureBox1.Image.Width
                Form1.PictureBox1.Height = Form1.PictureBox1.Image.Height

            End If
        Else

            winImage.PictureBox1.Load(filename)
            Form1.PictureBox1.Image = winImage.PictureBox1.Image
            Form1.PictureBox1.Width = Form1.PictureBox1.Image.Width
            Form1.PictureBox1.Height = Form1.PictureBox1.Image.Height

        End If

        ' The full path kept in Tag is what saveSliceLayout splits to propose a layout name.
        Form1.PictureBox1.Tag = filename
        ' Clearing the layout name makes the next save ask for a file instead of writing over the
        ' previous image's layout.
        sliceFilename = ""
        ' The companion layout is the image's full name plus .slice, so C:\art\home.png pairs with
        ' C:\art\home.png.slice, the name saveSliceLayout proposes when saving beside the image.
        If System.IO.File.Exists(filename & ".slice") = True Then
            Dim iRes As Integer = MsgBox("A Slice Layout file for the selected image exists, would you like to load the slice layout?", vbYesNo, "Web Slicer - Slice File linked")
            If iRes = vbYes Then
                Call loadSliceLayout(filename & ".slice")
            End If

        End If
        ' This keeps the folder including its trailing separator, so later dialogs open where the
        ' image was.
        filename = Mid(filename, 1, InStrRev(filename, Path.DirectorySeparatorChar))
        Form1.SaveFileDialog1.InitialDirectory = filename
        Form1.OpenFileDialog2.InitialDirectory = filename

    End Sub
    ''' <summary>
    ''' Loads a given path without a dialog; unlike the dialog version it first accepts only the
    ''' .psd, .jpg, .tif, .bmp and .png extensions, compared in lower case, so a .jpeg or .gif file
    ''' is refused with a message.
    ''' </summary>
    Public Sub loadImage(ByVal filename As String)

        If filename = Nothing Then Exit Sub
        If LCase(filename).EndsWith(".psd") = False And LCase(filename).EndsWith(".jpg") = False And LCase(filename).EndsWith(".tif") = False And LCase(filename).EndsWith(".bmp") = False And LCase(filename).EndsWith(".png") = False Then
            MsgBox("Unsupported file format")
            Exit Sub
        End If
        If LCase(filename).EndsWith(".psd") = True Then
            Dim loadResult As Integer
            Dim oImage As SimplePsd.CPSD = New SimplePsd.CPSD

            loadResult = oImage.Load(filename)
            If loadResult = 0 Then

                Form1.PictureBox1.Image = Image.FromHbitmap(oImage.GetHBitmap())
                winImage.PictureBox1.Image = Form1.PictureBox1.Image
                Form1.PictureBox1.Width = Form1.PictureBox1.Image.Width
                Form1.PictureBox1.Height = Form1.PictureBox1.Image.Height

            End If
        Else
            winImage.PictureBox1.Load(filename)
            Form1.PictureBox1.Image = winImage.PictureBox1.Image
            Form1.PictureBox1.Width = Form1.PictureBox1.Image.Width
            Form1.PictureBox1.Height = Form1.PictureBox1.Image.Height

        End If

        Form1.PictureBox1.Tag = filename
        sliceFilename = ""
        If System.IO.File.Exists(filename & ".slice") = True Then
            Dim iRes As Integer = MsgBox("A Slice Layout file for the selected image exists, would you like to load the slice layout?", vbYesNo, "Web Slicer - Slice File linked")
            If iRes = vbYes Then
                Call loadSliceLayout(filename & ".slice")
            End If

        End If
        ' For C:\art\home.png InStrRev returns 7 and Mid keeps C:\art\; a path with no separator
        ' gives 0 and an empty folder.
        filename = Mid(filename, 1, InStrRev(filename, Path.DirectorySeparatorChar))
        Form1.SaveFileDialog1.InitialDirectory = filename
        Form1.OpenFileDialog2.InitialDirectory = filename

    End Sub
    ''' <summary>
    ''' Replaces the current slices with those in a layout file, asking for the file when no name is
    ''' given; each nonblank line holds the details string, the #SliceParams# marker, then
    ''' X|Y|Width|Height as saveSliceLayout writes them.
    ''' </summary>
    Public Sub loadSliceLayout(Optional ByVal fname As String = "")

        If fname = "" Then
            ' Clearing FileName first means a cancelled dialog leaves it empty, which the check
            ' below treats as no choice.
            Form1.OpenFileDialog2.FileName = ""
            Form1.OpenFileDialog2.ShowDialog()
            If Form1.OpenFileDialog2.FileName = "" Then Exit Sub
            sliceFilename = Form1.OpenFileDialog2.FileName
        Else
            sliceFilename = fname
        End If

        Dim strReader As StreamReader
        strReader = New StreamReader(sliceFilename)
        Dim sLayout As String = strReader.ReadToEnd()
        strReader.Close()

        Dim sliceLines() As String = Split(sLayout, Chr(10))

        ' The old layout is dropped before the content is checked; ReDim to -1 leaves zero-length
        ' arrays rather than Nothing.
        ReDim Form1.SliceAreas(-1)
        ReDim Form1.SliceDetails(-1)
        Form1.sliceCount = 0
        Form1.activeSlice = 0

        ' UBound 0 means the text held no line feed at all, so an empty file, and also a single
        ' slice line without a line ending, stop here with the layout already cleared.
        If UBound(sliceLines) = 0 Then
            MsgBox("Slice Layout file contained not slices")
            Exit Sub
        End If

        For Each sliceLine As String In sliceLines
            If Trim(sliceLine) = "" Then Continue For
            ' lineParts(0) is the details string and lineParts(1) the area; a nonblank line
            ' without the marker has no lineParts(1), so the indexing below throws.
            Dim lineParts() As String = Split(sliceLine, "#SliceParams#")
            Form1.sliceCount += 1


            ' Growing to sliceCount keeps index 0 unused, so slice n sits at index n in both
            ' arrays; the first slice makes each array two slots long.
            ReDim Preserve Form1.SliceAreas(Form1.sliceCount)
            ReDim Preserve Form1.SliceDetails(Form1.sliceCount)


            Form1.SliceDetails(Form1.sliceCount) = lineParts(0)
            Dim areaValues() As String = Split(lineParts(1), "|")
            ' Width and Height are stored as written in the file, one less than the pixel size,
            ' matching what saveSliceLayout writes.
            Form1.SliceAreas(Form1.sliceCount).X = CInt(areaValues(0))
            Form1.SliceAreas(Form1.sliceCount).Y = CInt(areaValues(1))
            Form1.SliceAreas(Form1.sliceCount).Width = CInt(areaValues(2))
            Form1.SliceAreas(Form1.sliceCount).Height = CInt(areaValues(3))

        Next

        Form1.PictureBox1.Invalidate()
        updateSliceList()
        Form1.Text = "Web Slicer - " & sliceFilename
    End Sub
    ''' <summary>
    ''' Writes each slot whose details are nonempty to the layout file and marks the form state as
    ''' saved; with no image loaded it does nothing.
    ''' </summary>
    Public Sub saveSliceLayout()
        If IsNothing(winImage.PictureBox1.Image) = True Then
            Exit Sub
        Else
            ' Once a name is chosen, later saves reuse it without asking, until another image is opened.
            If sliceFilename = "" Then

                ' Splitting the path on backslash keeps only the file name, so home.png proposes
                ' home.png.slice.
                Dim filenames As String() = Split(CType(Form1.PictureBox1.Tag, String), "\")
                Form1.SaveFileDialog1.FileName = filenames(UBound(filenames)) & ".slice"
                Dim dres As DialogResult = Form1.SaveFileDialog1.ShowDialog()
                If dres = vbCancel Then Exit Sub
                sliceFilename = Form1.SaveFileDialog1.FileName
            End If
            Dim strWriter As StreamWriter = New StreamWriter(sliceFilename)

            ' Width and Height are written as stored, without the +1 that the list and export add.
            For st As Integer = 1 To UBound(Form1.SliceAreas)
                If Not Form1.SliceDetails(st) = "" Then
                    strWriter.WriteLine(Form1.SliceDetails(st) & "#SliceParams#" & Form1.SliceAreas(st).X & "|" & Form1.SliceAreas(st).Y & "|" & Form1.SliceAreas(st).Width & "|" & Form1.SliceAreas(st).Height)
                End If

            Next

            strWriter.Close()
            Form1.saveState = True
        End If
    End Sub
    ''' <summary>
    ''' Crops one slice from the unscaled image and saves it in its format; with recursive set to 1
    ''' it calls itself for each following index up to sliceCount, passing the folder on so the
    ''' dialog appears once, and the call depth grows with the slice count.
    ''' </summary>
    Public Sub exportSlices(Optional ByVal sliceNum As Integer = 0, Optional ByVal exportPath As String = "", Optional ByVal recursive As Integer = 0)
        ' No export runs while Form1 reports the mouse held down on a slice.
        If Form1.SliceMouseDown = True Then Exit Sub

        If exportPath = "" Then
            Dim folderResult As DialogResult = Form1.FolderBrowserDialog1.ShowDialog
            If folderResult = vbCancel Then Exit Sub
            exportPath = Form1.FolderBrowserDialog1.SelectedPath
        End If
        Dim sliceName As String = ""
        ' Index 0 is the name, 1 the format, and 2 the JPEG quality or GIF colour count.
        Dim sliceDetails() As String = Split(Form1.SliceDetails(sliceNum), "|")
        ' An empty value is exported with the default that updateProperties shows for it.
        If sliceDetails(2) = "" Then sliceDetails(2) = defaultSliceValue(sliceDetails(1))
        ' Stored sizes are one less than the pixel size, so a stored Width of 99 crops 100 pixels.
        winSlice.PictureBox1.Image = ImageProcessing.CropBitmap(winImage.PictureBox1.Image, Form1.SliceAreas(sliceNum).X, Form1.SliceAreas(sliceNum).Y, Form1.SliceAreas(sliceNum).Width + 1, Form1.SliceAreas(sliceNum).Height + 1)

        If sliceDetails(1) = "Jpeg" Then
            ' The output name is the slice name plus an extension fixed by the format; formats are
            ' matched exactly, so any other format text saves no file.
            ImageProcessing.SaveJpeg(Path.Combine(exportPath, sliceDetails(0) & ".jpg"), winSlice.PictureBox1.Image, CLng(sliceDetails(2)))
        End If
        If sliceDetails(1) = "GIF" Then
            ' The chosen colour count goes in less one, so 256 becomes 255, the same first
            ' argument the 8-bit PNG branch passes.
            Dim enc As New ImageManipulation.OctreeQuantizer(CDbl(sliceDetails(2)) - 1, 8)
            Dim bmap As Bitmap = enc.Quantize(winSlice.PictureBox1.Image)
            bmap.Save(Path.Combine(exportPath, sliceDetails(0) & ".gif"), System.Drawing.Imaging.ImageFormat.Gif)
            bmap.Dispose()
        End If
        If sliceDetails(1) = "PNG 8Bit" Then
            Dim enc As New ImageManipulation.OctreeQuantizer(255, 8)
            Dim bmap As Bitmap = enc.Quantize(winSlice.PictureBox1.Image)
            bmap.Save(Path.Combine(exportPath, sliceDetails(0) & ".png"), System.Drawing.Imaging.ImageFormat.Png)
            bmap.Dispose()
        End If
        If sliceDetails(1) = "PNG 24Bit" Then
            ' This bitmap is the image winSlice still displays, so it is saved without being
            ' disposed.
            Dim bmap As Bitmap = winSlice.PictureBox1.Image
            bmap.Save(Path.Combine(exportPath, sliceDetails(0) & ".png"), System.Drawing.Imaging.ImageFormat.Png)
        End If
        If recursive = 1 Then
            sliceNum += 1
            ' After the last index the chain ends with a single prompt; Process.Start on the
            ' folder path opens it in the shell.
            If sliceNum > Form1.sliceCount Then
                Dim chk As Integer = MsgBox("Slices exported successfully. Open export folder?", vbYesNo, "Web Slicer")
                If chk = vbYes Then Process.Start(exportPath)
                Exit Sub
            Else
                exportSlices(sliceNum, exportPath, 1)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Fills the properties panel from slice slc, or disables the panel for 0, the no-slice index;
    ''' empty JPEG or GIF values show the preference defaults without being written back to
    ''' SliceDetails.
    ''' </summary>
    Public Sub updateProperties(ByVal slc As Integer)
        If slc = 0 Then
            Form1.wndSlicePropertiesDock.TableLayoutPanel1.Enabled = False
        Else
            Form1.wndSlicePropertiesDock.TableLayoutPanel1.Enabled = True

            Dim sliceDetails() As String = Split(Form1.SliceDetails(slc), "|")
            With Form1.wndSlicePropertiesDock
                .txtSliceName.Text = sliceDetails(0)

                .cboSliceType.Text = sliceDetails(1)
                ' PNG 24Bit shows a fixed 100 and locks the control; PNG 8Bit has no branch, so
                ' the control keeps whatever the previous slice left in it.
                If sliceDetails(1) = "PNG 24Bit" Then
                    .numSliceCompression.Text = 100
                    .numSliceCompression.Enabled = False
                End If
                If sliceDetails(1) = "Jpeg" Then
                    If sliceDetails(2) = "" Then sliceDetails(2) = preferences.cboDefaultJpegCompression.Text
                    .numSliceCompression.Text = sliceDetails(2)
                    .numSliceCompression.Enabled = True
                End If
                If sliceDetails(1) = "GIF" Then
                    If sliceDetails(2) = "" Then sliceDetails(2) = preferences.cboDefaultGIFColors.Text
                    .numSliceCompression.Text = sliceDetails(2)
                    .numSliceCompression.Enabled = True
                End If
                .numSliceX.Value = Form1.SliceAreas(slc).X
                .numSliceY.Value = Form1.SliceAreas(slc).Y

                ' These clamps change the stored area itself, not only the display, so showing a
                ' zero-sized slice enlarges it to 1.
                If Form1.SliceAreas(slc).Width < 1 Then Form1.SliceAreas(slc).Width = 1
                If Form1.SliceAreas(slc).Height < 1 Then Form1.SliceAreas(slc).Height = 1

                ' The panel shows pixel sizes, stored size plus one, so a stored width clamped to
                ' 1 appears as 2.
                .numSliceWidth.Value = Form1.SliceAreas(slc).Width + 1
                .numSliceHeight.Value = Form1.SliceAreas(slc).Height + 1

            End With

            Form1.wndSlicePropertiesDock.Update()
        End If

    End Sub

    ''' <summary>
    ''' Returns the index of the first slice whose details start with the name followed by a pipe,
    ''' so btn does not match btn2; with no match the function ends without Return and yields 0, the
    ''' no-slice index.
    ''' </summary>
    Public Function getSliceID(ByVal selected As String) As Integer
        For i As Integer = 1 To Form1.sliceCount
            If Form1.SliceDetails(i).StartsWith(selected & "|") Then
                Return i
            End If
        Next
    End Function
    Public Function verifyName(ByVal nm As String) As String
        Return nm
    End Function
    ''' <summary>
    ''' Rebuilds the list view from the arrays and reselects the active slice; each row's Tag packs
    ''' the index, ¬, the details, #SliceParams# and the area with Width and Height plus one, unlike
    ''' a layout file line.
    ''' </summary>
    Public Sub updateSliceList()
        If IsNothing(Form1.SliceAreas) Then Exit Sub
        Form1.wndSliceLayoutDock.lstSlices.Items.Clear()
        For i As Integer = 1 To UBound(Form1.SliceAreas)
            ' Slot 0 is never listed because the loop starts at 1, and a slot equal to its type's
            ' default value is skipped.
            If Not Form1.SliceAreas(i) = Nothing Then
                Dim sliceDetails() As String = Split(Form1.SliceDetails(i), "|")
                Dim lstv As ListViewItem = Form1.wndSliceLayoutDock.lstSlices.Items.Add(sliceDetails(0))
                lstv.SubItems.Add(sliceDetails(1))
                lstv.SubItems.Add(Form1.SliceAreas(i).Width + 1)
                lstv.SubItems.Add(Form1.SliceAreas(i).Height + 1)
                lstv.Tag = i & "¬" & Form1.SliceDetails(i) & "#SliceParams#" & Form1.SliceAreas(i).X & "|" & Form1.SliceAreas(i).Y & "|" & Form1.SliceAreas(i).Width + 1 & "|" & Form1.SliceAreas(i).Height + 1
            End If
        Next
        ' activeSlice 0 is no selection, and its unused slot 0 would match every row.
        If Form1.activeSlice = 0 Then Exit Sub
        For i As Integer = 0 To Form1.wndSliceLayoutDock.lstSlices.Items.Count - 1
            ' Matching on ¬ plus the details finds the row whose details start right after the
            ' index; when two slices have identical details, the first such row is selected.
            If Form1.wndSliceLayoutDock.lstSlices.Items(i).Tag.contains("¬" & Form1.SliceDetails(Form1.activeSlice)) Then
                Form1.wndSliceLayoutDock.lstSlices.Items(i).Selected = True
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' With dontask 0 it asks first and, on Yes, empties the arrays, refreshes the list and
    ''' repaints; any other value empties them silently and leaves the list and picture as they
    ''' were.
    ''' </summary>
    Public Sub ClearAllSlices(Optional ByVal dontask As Integer = 0)
        If dontask = 0 Then
            Dim chk As Integer = MsgBox("Are you sure you want to remove all slices?", vbYesNo, "Web Slicer")
            If chk = vbYes Then
                ReDim Form1.SliceAreas(-1)
                ReDim Form1.SliceDetails(-1)
                Form1.sliceCount = 0
                Form1.activeSlice = 0
                updateSliceList()
                Form1.PictureBox1.Invalidate()
            End If
            Exit Sub
        End If
        ReDim Form1.SliceAreas(-1)
        ReDim Form1.SliceDetails(-1)
        Form1.sliceCount = 0
        Form1.activeSlice = 0
        Exit Sub

    End Sub
    ''' <summary>
    ''' FileInfo.Length throws FileNotFoundException when the file does not exist.
    ''' </summary>
    Public Function GetFileSize(ByVal MyFilePath As String) As Long
        Dim MyFile As New FileInfo(MyFilePath)
        Return MyFile.Length
    End Function
    ''' <summary>
    ''' FileInfo.Delete does nothing when the file does not exist.
    ''' </summary>
    Public Sub DeleteFile(ByVal MyFilePath As String)
        Dim MyFile As New FileInfo(MyFilePath)
        MyFile.Delete()
    End Sub
    ''' <summary>
    ''' Refills the value choices for a lower-case format name: jpeg gets qualities 100 down to 1,
    ''' gif gets five colour counts, and any other text leaves the list empty.
    ''' </summary>
    Public Sub setCompression(ByVal ftype As String)
        Form1.wndSlicePropertiesDock.numSliceCompression.Items.Clear()
        If ftype = "jpeg" Then
            Dim x As Integer = 100
            Do
                Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add(CStr(x))
                x = x - 1
            Loop While x >= 1
        End If
        If ftype = "gif" Then
            Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add("16")
            Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add("32")
            Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add("64")
            Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add("128")
            Form1.wndSlicePropertiesDock.numSliceCompression.Items.Add("256")
        End If
    End Sub

    ''' <summary>
    ''' Shows a scaled copy built from the unscaled image winImage holds, so each zoom starts from
    ''' the original and repeated zooms never compound.
    ''' </summary>
    Public Sub ZoomImage(ByVal Image As Image, ByVal ZoomFactor As Double)
        If IsNothing(winImage.PictureBox1.Image) = True Then
            ZoomFactor = 1
        Else
            ' The label shows the factor as a percentage, so 2 gives 200% and 0.5 gives 50%.
            Form1.txtZoomFactor.Text = ZoomFactor * 100 & "%"
            Dim OriginalImage As Image = winImage.PictureBox1.Image

            'Create a new bitmap and scale the original image according to the zoom factor
            Dim zImage As New Bitmap(Convert.ToInt32(OriginalImage.Width * ZoomFactor), Convert.ToInt32(OriginalImage.Height * ZoomFactor))

            Dim zGraphic As Graphics = Graphics.FromImage(zImage)
            Dim sizeImage As New Rectangle(0, 0, OriginalImage.Width, OriginalImage.Height)
            ' Convert.ToInt32 rounds to the nearest integer with ties to even, so a 101-pixel
            ' width at 0.5 becomes 50.
            Dim sizeZoom As New Rectangle(0, 0, Convert.ToInt32(OriginalImage.Width * ZoomFactor), Convert.ToInt32(OriginalImage.Height * ZoomFactor))
            ' Nearest neighbour keeps hard pixel edges, so at 2 each source pixel becomes a 2 by 2
            ' block.
            zGraphic.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            zGraphic.DrawImage(OriginalImage, sizeZoom, sizeImage, GraphicsUnit.Pixel)
            zGraphic.Dispose()

            ' The zoomed copy shown before is released; the unscaled image winImage keeps is not.
            Dim shownImage As Image = Form1.PictureBox1.Image
            ' The box is pointed away from the old image before that image is disposed below.
            Form1.PictureBox1.Image = Nothing
            'Set PictureBox1's image property 
            Form1.PictureBox1.Image = zImage
            If Not shownImage Is OriginalImage Then shownImage.Dispose()
            Form1.PictureBox1.Width = zImage.Width
            Form1.PictureBox1.Height = zImage.Height

        End If
    End Sub

    ''' <summary>
    ''' Draws a 150 by 150 close-up of the 20 by 20 area around the cursor, a 7.5 times enlargement,
    ''' with cyan guides for each side flagged -1 or a small square when no side is flagged.
    ''' </summary>
    Public Sub drawMagnificationWindow(ByVal drawRight As Integer, ByVal drawLeft As Integer, ByVal drawUp As Integer, ByVal drawDown As Integer, ByVal locx As Integer, ByVal locy As Integer)
        Dim zImage As New Bitmap(150, 150)

        Dim zGraphic As Graphics = Graphics.FromImage(zImage)
        Dim sizeImage As New Rectangle(0, 0, 150, 150)
        ' VB's / divides in floating point and the result is rounded into Integer coordinates;
        ' with zoomFactor 1 and locx 105 the source area starts at x 95.
        Dim sizeZoom As New Rectangle(locx / zoomFactor - 10, locy / zoomFactor - 10, 20, 20)
        zGraphic.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        zGraphic.DrawImage(Form1.PictureBox1.Image, sizeImage, sizeZoom, GraphicsUnit.Pixel)

        Dim pnCrosshair As New Pen(Color.Cyan)
        If drawRight = -1 Then
            ' Columns 72 and 78, and rows 72 and 78 below, bracket the centre at 75, and each
            ' flagged side gets its own line.
            zGraphic.DrawLine(pnCrosshair, 78, 0, 78, 150)
        End If
        If drawLeft = -1 Then
            zGraphic.DrawLine(pnCrosshair, 72, 0, 72, 150)
        End If
        If drawUp = -1 Then
            zGraphic.DrawLine(pnCrosshair, 0, 72, 150, 72)
        End If
        If drawDown = -1 Then
            zGraphic.DrawLine(pnCrosshair, 0, 78, 150, 78)
        End If

        ' The square appears only when all four flags are 0; a flag with any other value, such as
        ' 1, draws nothing for that side.
        If drawUp = 0 And drawDown = 0 And drawLeft = 0 And drawRight = 0 Then

            zGraphic.DrawRectangle(pnCrosshair, New Rectangle(72, 72, 6, 6))

        End If
        zGraphic.Dispose()
        pnCrosshair.Dispose()
        Dim shownImage As Image = Form1.wndMagnifierDock.picMagnified.Image
        Form1.wndMagnifierDock.picMagnified.Image = zImage
        ' The old close-up is disposed only after the box shows the new one, and on the first call
        ' there is none to dispose.
        If Not IsNothing(shownImage) Then shownImage.Dispose()
    End Sub
    ''' <summary>
    ''' Clamps the position of slice f so its area stays inside the picture measured in unscaled
    ''' pixels, using integer division by zoomFactor; the size is left unchanged.
    ''' </summary>
    Public Sub verifySliceLocation(ByVal f As Integer)
        If Form1.SliceAreas(f).X < 0 Then Form1.SliceAreas(f).X = 0
        If Form1.SliceAreas(f).Y < 0 Then Form1.SliceAreas(f).Y = 0
        ' The clamp keeps X + Width + 1 within the unzoomed picture width. For example, a
        ' 500-pixel picture and a stored Width of 99 allow X up to 400, covering pixels 400 to 499.
        If Form1.SliceAreas(f).X > Form1.PictureBox1.Width \ zoomFactor - Form1.SliceAreas(f).Width - 1 Then Form1.SliceAreas(f).X = Form1.PictureBox1.Width \ zoomFactor - Form1.SliceAreas(f).Width - 1
        ' Height follows the same rule, so a 300-pixel picture and a stored Height of 49 allow Y
        ' up to 250, covering rows 250 to 299.
        If Form1.SliceAreas(f).Y > Form1.PictureBox1.Height \ zoomFactor - Form1.SliceAreas(f).Height - 1 Then Form1.SliceAreas(f).Y = Form1.PictureBox1.Height \ zoomFactor - Form1.SliceAreas(f).Height - 1
    End Sub
End Module
