Imports System.Drawing.Imaging
Imports Microsoft.Win32

''' <summary>
''' Tests slice export, colour quantizing, settings storage and the serial check through the
''' program's own forms, using the same registry key as evalForm.
''' </summary>
Public Class ExportAndSettingsTests

    Private Const SettingsKey As String = "SOFTWARE\GarbeVo\Web Slicer"

    ''' <summary>
    ''' Counts distinct ARGB values among the pixels, so it measures the colours a picture actually
    ''' uses, not how many palette entries it carries.
    ''' </summary>
    Private Shared Function DistinctColours(ByVal bmp As Bitmap) As Integer
        Dim colours As New HashSet(Of Integer)
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                colours.Add(bmp.GetPixel(x, y).ToArgb())
            Next
        Next
        Return colours.Count
    End Function

    <Fact>
    Sub ExportWritesEachSliceIntoTheFolderInItsFormat()
        RunOnUiThread(Sub()
                          StartWithImage(120, 90)
                          ' A layout file may leave the value empty; e is exported with the default shown for it.
                          SetSlices({New Rectangle(0, 0, 39, 29), New Rectangle(40, 0, 19, 9), New Rectangle(0, 30, 99, 59), New Rectangle(60, 0, 9, 19), New Rectangle(70, 0, 9, 9)},
                                    {"a|Jpeg|90", "b|GIF|16", "c|PNG 8Bit|256", "d|PNG 24Bit|100", "e|GIF|"})
                          Dim folder As String = Path.GetDirectoryName(WriteImage("x.png", 1, 1))
                          ' Each slice is exported by its 1-based index under its own name, with
                          ' the extension its format maps to: Jpeg gives .jpg, GIF gives .gif, and
                          ' both PNG formats give .png.
                          For i As Integer = 1 To 5
                              WebSlicer.Module1.exportSlices(i, folder, 0)
                          Next
                          ' Stored areas are one pixel short in each direction, so a's
                          ' Rectangle(0, 0, 39, 29) must come out 40 x 30, and e's 9 x 9 must come
                          ' out 10 x 10.
                          Dim expected = {Tuple.Create("a.jpg", ImageFormat.Jpeg, New Size(40, 30)), Tuple.Create("b.gif", ImageFormat.Gif, New Size(20, 10)),
                                          Tuple.Create("c.png", ImageFormat.Png, New Size(100, 60)), Tuple.Create("d.png", ImageFormat.Png, New Size(10, 20)),
                                          Tuple.Create("e.gif", ImageFormat.Gif, New Size(10, 10))}
                          For Each e In expected
                              Using img As Image = Image.FromFile(Path.Combine(folder, e.Item1))
                                  Assert.Equal(e.Item2.Guid, img.RawFormat.Guid)
                                  Assert.Equal(e.Item3, img.Size)
                              End Using
                          Next
                          ' GIF and PNG 8Bit slices are quantized: indexed, with at most the asked colours.
                          Using gif As New Bitmap(Path.Combine(folder, "b.gif")), png8 As New Bitmap(Path.Combine(folder, "c.png"))
                              ' b asks for 16 colours, so no more than 16 may appear; c's 256 is
                              ' the most an 8-bit index can address.
                              Assert.True(DistinctColours(gif) <= 16)
                              Assert.Equal(PixelFormat.Format8bppIndexed, png8.PixelFormat)
                              Assert.True(DistinctColours(png8) <= 256)
                          End Using
                          Using d As New Bitmap(Path.Combine(folder, "d.png"))
                              ' Pixel (5, 19) of d lies at image (60 + 5, 0 + 19) = (65, 19), in
                              ' the bottom row of that 10 x 20 slice.
                              Assert.Equal(Color.FromArgb(65, 19, 100).ToArgb(), d.GetPixel(5, 19).ToArgb())
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Sub QuantizedSliceKeepsTheColoursOfATwoColourImage()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim file As String = Path.Combine(Path.GetDirectoryName(WriteImage("x.png", 1, 1)), "two.png")
                          ' Fills the left 8 x 8 half green and leaves the right half red; two
                          ' colours fit well under the 16 the slice asks for, so each half is
                          ' expected back exactly.
                          Using bmp As New Bitmap(16, 8)
                              Using g As Graphics = Graphics.FromImage(bmp)
                                  g.Clear(Color.FromArgb(200, 30, 40))
                                  g.FillRectangle(New SolidBrush(Color.FromArgb(10, 220, 90)), 0, 0, 8, 8)
                              End Using
                              bmp.Save(file, ImageFormat.Png)
                          End Using
                          WebSlicer.Module1.loadImage(file)
                          ' Rectangle(0, 0, 15, 7) is the whole 16 x 8 picture in the stored
                          ' one-short form.
                          SetSlices({New Rectangle(0, 0, 15, 7)}, {"two|GIF|16"})
                          WebSlicer.Module1.exportSlices(1, Path.GetDirectoryName(file), 0)
                          Using gif As New Bitmap(Path.Combine(Path.GetDirectoryName(file), "two.gif"))
                              ' (3, 3) falls in the green half and (12, 3) in the red one.
                              Assert.Equal(Color.FromArgb(10, 220, 90).ToArgb(), gif.GetPixel(3, 3).ToArgb())
                              Assert.Equal(Color.FromArgb(200, 30, 40).ToArgb(), gif.GetPixel(12, 3).ToArgb())
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Sub SettingsAreSavedOnAFreshKeyAndMissingOnesFallBackToDefaults()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim p = App.preferences
                          p.cboDefaultSliceFormat.SelectedItem = "PNG 24Bit"
                          p.cboDefaultJpegCompression.SelectedItem = "70"
                          ' False lets the delete pass when the key is absent, so saveSettings
                          ' must create the key from nothing.
                          Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
                          WebSlicer.Module1.saveSettings()
                          ' Changing the controls after saving shows that loadSettings puts back
                          ' the stored 70 and PNG 24Bit rather than leaving what the controls
                          ' hold.
                          p.cboDefaultSliceFormat.SelectedItem = "Jpeg"
                          p.cboDefaultJpegCompression.SelectedItem = "85"
                          WebSlicer.Module1.loadSettings()
                          Assert.Equal("PNG 24Bit", p.cboDefaultSliceFormat.Text)
                          Assert.Equal("70", p.cboDefaultJpegCompression.Text)

                          Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(SettingsKey)
                          ' With only these two values removed, loadSettings must fall back for
                          ' them alone. Jpeg compression goes from the loaded 70 to the default
                          ' 85, and drawing mode goes to the revert choice, while the stored PNG
                          ' 24Bit stays.
                          key.DeleteValue("DefaultJpegCompression")
                          key.DeleteValue("DrawingMode")
                          p.cboDrawingMode.SelectedItem = "Keep drawing slices"
                          WebSlicer.Module1.loadSettings()
                          Assert.Equal("85", p.cboDefaultJpegCompression.Text)
                          Assert.Equal("Revert to Pointer after drawing slice", p.cboDrawingMode.Text)
                          Assert.Equal("PNG 24Bit", p.cboDefaultSliceFormat.Text)
                      End Sub)
    End Sub

    <Fact>
    Sub EvaluationCheckRefusesMissingAndWrongSerials()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim ev = App.evalForm
                          ' With the key gone, OpenSubKey returns Nothing, so checkSerialNumber
                          ' returns False before reading any serial.
                          Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
                          Assert.False(ev.checkSerialNumber())
                          ev.Show()
                          ev.txtSerial.Text = "WS-0000-00000000"
                          ' The click stores the text as the serial before checking it, so the key
                          ' exists again; a failed check leaves the dialog open with its status
                          ' message.
                          ev.btnRegister.PerformClick()
                          Assert.False(ev.checkSerialNumber())
                          Assert.True(ev.Visible)
                          Assert.Equal("The serial number is not valid.", ev.lblStatus.Text)
                      End Sub)
    End Sub

End Class
