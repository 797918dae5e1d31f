''' <summary>
''' The grid, duplicate and divide tools, through their dialogs' OK buttons.
''' </summary>
Public Class SliceToolsTests

    ''' <summary>
    ''' Checks that the slices' pixel rectangles lie inside area, do not overlap and cover it.
    ''' </summary>
    Private Shared Sub AssertExactCover(ByVal area As Rectangle, ByVal first As Integer)
        ' The first parameter lets a check skip slices before the given index, such as a slice
        ' kept outside the divided area.
        Dim f = App.Form1
        Dim pixels As Integer = 0
        For i As Integer = first To f.sliceCount
            ' Converts the stored rectangle to its pixel rectangle by adding 1 to Width and
            ' Height.
            Dim a As New Rectangle(f.SliceAreas(i).X, f.SliceAreas(i).Y, f.SliceAreas(i).Width + 1, f.SliceAreas(i).Height + 1)
            Assert.True(area.Contains(a))
            For j As Integer = i + 1 To f.sliceCount
                Assert.False(a.IntersectsWith(New Rectangle(f.SliceAreas(j).X, f.SliceAreas(j).Y, f.SliceAreas(j).Width + 1, f.SliceAreas(j).Height + 1)))
            Next
            pixels += a.Width * a.Height
        Next
        ' Every piece lies inside the area and no two overlap, so a total equal to the area's
        ' pixel count means the pieces cover it with no gaps.
        Assert.Equal(area.Width * area.Height, pixels)
    End Sub

    <Fact>
    Sub GridReplacesTheLayoutWithSlicesCoveringTheImage()
        RunOnUiThread(Sub()
                          ' 101 columns do not split evenly into 3, so the grid must place the
                          ' leftover pixels somewhere.
                          StartWithImage(101, 50)
                          ' This slice must not survive: the grid replaces the whole layout.
                          SetSlices({New Rectangle(1, 1, 9, 9)}, {"old|GIF|16"})
                          Dim g = App.gridOptions
                          g.Show()
                          g.numRows.Value = 2
                          g.numColumns.Value = 3
                          g.btnOK.PerformClick()
                          Assert.Equal(6, App.Form1.sliceCount)
                          AssertExactCover(New Rectangle(0, 0, 101, 50), 1)
                          ' The last cell starts at (66,25) with a pixel size of 35 x 25, reaching
                          ' 66 + 35 = 101 and 25 + 25 = 50, the picture's far corner.
                          Assert.Equal(New Rectangle(66, 25, 34, 24), App.Form1.SliceAreas(6))
                          ' Grid slices take the default details, named by their index.
                          Assert.Equal("Slice_6|Jpeg|85", App.Form1.SliceDetails(6))
                          Assert.Equal(6, App.Form1.wndSliceLayoutDock.lstSlices.Items.Count)
                          Assert.False(App.Form1.saveState)
                      End Sub)
    End Sub

    <Fact>
    Sub DuplicatesAreUniqueCopiesEdgeToEdgeAndStayInsideThePicture()
        RunOnUiThread(Sub()
                          StartWithImage(100, 100)
                          ' Existing names Slice_2 and Slice_3 force the copies to skip past them.
                          SetSlices({New Rectangle(10, 60, 29, 19), New Rectangle(0, 0, 4, 4)}, {"Slice_2|PNG 8Bit|256", "Slice_3|Jpeg|85"})
                          App.Form1.activeSlice = 1
                          Dim d = App.DuplicateSlice
                          d.Show()
                          d.numCopies.Value = 2
                          d.rdoDown.Checked = True
                          d.btnOK.PerformClick()
                          Assert.Equal(4, App.Form1.sliceCount)
                          ' The first copy sits edge to edge below the original: 60 plus a pixel
                          ' height of 20 gives 80.
                          Assert.Equal(New Rectangle(10, 80, 29, 19), App.Form1.SliceAreas(3))
                          ' The second copy would start at 100, past the picture: it is kept inside.
                          Assert.Equal(New Rectangle(10, 80, 29, 19), App.Form1.SliceAreas(4))
                          Assert.Equal({"Slice_4|PNG 8Bit|256", "Slice_5|PNG 8Bit|256"}, {App.Form1.SliceDetails(3), App.Form1.SliceDetails(4)})
                          ' getSliceID maps a name back to its index, so Slice_4 is at index 3.
                          Assert.Equal(3, WebSlicer.Module1.getSliceID("Slice_4"))
                      End Sub)
    End Sub

    <Fact>
    Sub DivideReplacesTheActiveSliceWithPiecesCoveringIt()
        RunOnUiThread(Sub()
                          StartWithImage(200, 150)
                          ' Slice 1 is the active slice and is divided; slice 2 is left alone.
                          SetSlices({New Rectangle(10, 20, 49, 29), New Rectangle(100, 60, 20, 15)}, {"Slice_1|GIF|32", "Slice_2|Jpeg|85"})
                          App.Form1.activeSlice = 1
                          Dim d = App.DivideSlice
                          d.Show()
                          d.numRows.Value = 2
                          d.numColumns.Value = 2
                          d.btnOK.PerformClick()
                          ' Slice 1 is replaced by 4 pieces: 2 - 1 + 4 = 5 slices.
                          Assert.Equal(5, App.Form1.sliceCount)
                          ' The untouched slice moves to index 1, and the pieces follow at indices
                          ' 2 to 5.
                          Assert.Equal("Slice_2|Jpeg|85", App.Form1.SliceDetails(1))
                          ' The stored rectangle (10,20,49,29) covers 50 x 30 pixels, which the
                          ' pieces must fill exactly.
                          AssertExactCover(New Rectangle(10, 20, 50, 30), 2)
                          ' Every piece keeps the divided slice's format and value.
                          Assert.All(App.Form1.SliceDetails.Skip(2), Sub(s) Assert.EndsWith("|GIF|32", s))
                          Assert.Equal(4, App.Form1.SliceDetails.Skip(2).Select(Function(s) s.Split("|"c)(0)).Distinct().Count())
                      End Sub)
    End Sub

End Class
