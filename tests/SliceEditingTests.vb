''' <summary>
''' Drives slice creation and editing as the user does: simulated mouse events on the canvas and the
''' layout list, the preferences dialog, and saving and loading of a layout file. Each check reads
''' Form1's 1-based SliceAreas and SliceDetails arrays, whose stored Width and Height are one less
''' than the pixel size, and the layout list built from them. Drag presses at its first point, moves
''' through every point and releases at the last, so a slice changes only by the press-to-release
''' travel. Any edit is expected to clear saveState and a save to set it.
''' </summary>
Public Class SliceEditingTests

    <Fact>
    Sub DrawingWithTheNewSliceToolAddsASliceWithTheDefaults()
        RunOnUiThread(Sub()
                          StartWithImage(200, 150)
                          App.Form1.btnNewSlice.PerformClick()
                          ' The drag runs up and to the left, so the corners are normalised. The
                          ' top-left becomes (10,20), with 60 - 10 = 50 and 50 - 20 = 30 as the
                          ' stored width and height.
                          Drag(New Point(60, 50), New Point(30, 40), New Point(10, 20))
                          Assert.Equal(1, App.Form1.sliceCount)
                          Assert.Equal(New Rectangle(10, 20, 50, 30), App.Form1.SliceAreas(1))
                          ' A new slice takes the default name, numbered by its position, and the
                          ' default format and value.
                          Assert.Equal("Slice_1|Jpeg|85", App.Form1.SliceDetails(1))
                          Assert.Equal("Slice_1", App.Form1.wndSliceLayoutDock.lstSlices.Items(0).Text)
                          ' The default drawing mode reverts to the pointer.
                          Assert.Equal(CheckState.Checked, App.Form1.btnPointer.CheckState)
                          Assert.False(App.Form1.drawNew)
                      End Sub)
    End Sub

    <Fact>
    Sub PreferencesDecideTheNextSliceAndSurviveSaveAndLoad()
        RunOnUiThread(Sub()
                          StartWithImage(200, 150)
                          Dim p = App.preferences
                          p.Show()
                          p.cboDefaultSliceFormat.SelectedItem = "GIF"
                          p.cboDefaultGIFColors.SelectedItem = "64"
                          p.cboDrawingMode.SelectedItem = "Keep drawing slices"
                          ' The chosen preferences take effect only when OK is pressed, which also
                          ' hides the dialog.
                          p.btnOK.PerformClick()
                          Assert.False(p.Visible)
                          App.Form1.btnNewSlice.PerformClick()
                          Drag(New Point(10, 10), New Point(40, 40))
                          Assert.Equal("Slice_1|GIF|64", App.Form1.SliceDetails(1))
                          ' This drawing mode keeps the new-slice tool on for the next slice.
                          Assert.Equal(CheckState.Checked, App.Form1.btnNewSlice.CheckState)
                          Assert.True(App.Form1.drawNew)

                          ' After saving, the combos are changed without saving. loadSettings must
                          ' put the saved GIF, 64 and drawing-mode choices back over them.
                          WebSlicer.Module1.saveSettings()
                          p.cboDefaultSliceFormat.SelectedItem = "Jpeg"
                          p.cboDefaultGIFColors.SelectedItem = "16"
                          WebSlicer.Module1.loadSettings()
                          Assert.Equal("GIF", p.cboDefaultSliceFormat.Text)
                          Assert.Equal("64", p.cboDefaultGIFColors.Text)
                          Assert.Equal("Keep drawing slices", p.cboDrawingMode.Text)
                      End Sub)
    End Sub

    <Fact>
    Sub ClickSelectsAndDragsMoveAndResizeTheActiveSlice()
        RunOnUiThread(Sub()
                          StartWithImage(200, 150)
                          SetSlices({New Rectangle(50, 50, 99, 49)}, {"Slice_1|Jpeg|85"})
                          Dim f = App.Form1
                          ' The point (100,70) lies inside the slice's columns 50 to 149 and rows
                          ' 50 to 99, so the click makes it active.
                          Mouse(f.PictureBox1, "OnMouseClick", 100, 70)
                          Assert.Equal(1, f.activeSlice)

                          ' A drag inside moves it by the mouse's travel.
                          Drag(New Point(100, 70), New Point(110, 80), New Point(120, 85))
                          ' Press at (100,70) and release at (120,85) is a travel of (20,15):
                          ' (50,50) moves to (70,65).
                          Assert.Equal(New Rectangle(70, 65, 99, 49), f.SliceAreas(1))
                          ' Moved against the picture's right edge, it stops at the last pixel.
                          Drag(New Point(100, 80), New Point(130, 80), New Point(160, 80))
                          ' A travel of 60 would put X at 130. X stops at 100, where X + Width =
                          ' 199, the last column of the 200-pixel picture.
                          Assert.Equal(New Rectangle(100, 65, 99, 49), f.SliceAreas(1))
                          Assert.False(f.saveState)

                          ' A drag on the left edge moves that edge and keeps the right one.
                          Drag(New Point(102, 90), New Point(90, 90), New Point(80, 90))
                          Assert.Equal(New Rectangle(80, 65, 119, 49), f.SliceAreas(1))
                          ' A drag on the bottom edge resizes its height.
                          Drag(New Point(140, 112), New Point(140, 120), New Point(140, 130))
                          Assert.Equal(New Rectangle(80, 65, 119, 65), f.SliceAreas(1))

                          ' A click outside every slice clears the active slice to 0.
                          Mouse(f.PictureBox1, "OnMouseClick", 5, 5)
                          Assert.Equal(0, f.activeSlice)
                      End Sub)
    End Sub

    <Fact>
    Sub SliceLayoutListSelectsAndAlignsSlices()
        RunOnUiThread(Sub()
                          StartWithImage(300, 200)
                          SetSlices({New Rectangle(10, 20, 49, 29), New Rectangle(100, 60, 19, 9), New Rectangle(150, 100, 29, 39)},
                                    {"Slice_1|Jpeg|85", "Slice_2|GIF|64", "Slice_3|PNG 24Bit|100"})
                          Dim panel = App.Form1.wndSliceLayoutDock
                          Dim row As ListViewItem = panel.lstSlices.Items(1)
                          ' The row shows the name, the format and the pixel width and height: 19
                          ' + 1 = 20 and 9 + 1 = 10.
                          Assert.Equal({"Slice_2", "GIF", "20", "10"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())

                          ' A click on a row selects that row alone.
                          panel.lstSlices.SelectedItems.Clear()
                          row.Selected = True
                          ' The click's coordinates only reach the handler. The row selected
                          ' beforehand decides the active slice: row index 1 is slice 2.
                          Mouse(panel.lstSlices, "OnMouseClick", 5, 5)
                          Assert.Equal(2, App.Form1.activeSlice)

                          ' The active slice, first of the selected rows, is the one the others line up with.
                          App.Form1.activeSlice = 1
                          ' The checks below read this same array object, so they expect the
                          ' alignments to write into it.
                          Dim areas = App.Form1.SliceAreas
                          Dim align = Sub(button As ToolStripButton)
                                          ' Each alignment refreshes the list, which keeps only the active row selected.
                                          For Each item As ListViewItem In panel.lstSlices.Items
                                              item.Selected = True
                                          Next
                                          button.PerformClick()
                                      End Sub
                          align(panel.btnAlignLeft)
                          Assert.Equal({10, 10}, {areas(2).X, areas(3).X})
                          align(panel.btnAlignRight)
                          ' Right and Bottom are compared on the stored rectangles. Slice 1's
                          ' right is 10 + 49 = 59, and its bottom is 20 + 29 = 49.
                          Assert.Equal({59, 59}, {areas(2).Right, areas(3).Right})
                          align(panel.btnAlignTop)
                          Assert.Equal({20, 20}, {areas(2).Y, areas(3).Y})
                          align(panel.btnAlignBottom)
                          Assert.Equal({49, 49}, {areas(2).Bottom, areas(3).Bottom})
                          Assert.Equal(New Rectangle(10, 20, 49, 29), areas(1))
                      End Sub)
    End Sub

    <Fact>
    Sub SavedLayoutOpensWithTheSameSlices()
        RunOnUiThread(Sub()
                          StartWithImage(300, 200)
                          SetSlices({New Rectangle(10, 20, 49, 29), New Rectangle(100, 60, 19, 9)}, {"top|Jpeg|70", "logo|PNG 8Bit|256"})
                          Dim file As String = Path.GetTempFileName()
                          WebSlicer.Module1.sliceFilename = file
                          WebSlicer.Module1.saveSliceLayout()
                          Assert.True(App.Form1.saveState)
                          ' Each line holds the details, the #SliceParams# marker and the stored
                          ' X|Y|W|H, one line per slice in index order.
                          Assert.Equal({"top|Jpeg|70#SliceParams#10|20|49|29", "logo|PNG 8Bit|256#SliceParams#100|60|19|9"}, IO.File.ReadAllLines(file))

                          SetSlices({}, {})
                          WebSlicer.Module1.loadSliceLayout(file)
                          ' Loading fills the arrays and the list again after SetSlices emptied
                          ' them.
                          Assert.Equal(2, App.Form1.sliceCount)
                          Assert.Equal(New Rectangle(100, 60, 19, 9), App.Form1.SliceAreas(2))
                          Assert.Equal("logo|PNG 8Bit|256", App.Form1.SliceDetails(2))
                          Assert.Equal(2, App.Form1.wndSliceLayoutDock.lstSlices.Items.Count)
                          ' Another image's layout is saved under a name of its own, not over this file.
                          WebSlicer.Module1.loadImage(WriteImage("other.png", 20, 20))
                          Assert.Equal("", WebSlicer.Module1.sliceFilename)
                      End Sub)
    End Sub

End Class
