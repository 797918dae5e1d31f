''' <summary>
''' The Slice Properties panel: each edit, made as the user makes it in the panel's controls,
''' changes the active slice; showing a slice changes none.
''' </summary>
Public Class PropertiesPanelTests

    ''' <summary>
    ''' Shows slice 1 in the properties panel. saveState is set to True only after updateProperties,
    ''' so any later False comes from an edit, not from filling the controls.
    ''' </summary>
    Private Shared Function ShowTwoSlices() As WebSlicer.wndSliceProperties
        StartWithImage(200, 150)
        SetSlices({New Rectangle(10, 20, 49, 29), New Rectangle(100, 60, 19, 9)}, {"Slice_1|Jpeg|85", "Slice_2|GIF|32"})
        App.Form1.activeSlice = 1
        WebSlicer.Module1.updateProperties(1)
        App.Form1.saveState = True
        Return App.Form1.wndSlicePropertiesDock
    End Function

    <Fact>
    Sub RenameChangesTheNameInDetailsAndList()
        RunOnUiThread(Sub()
                          Dim panel = ShowTwoSlices()
                          ' Setting Text raises TextChanged as typing does, which is the path the
                          ' panel's handler must react to.
                          panel.txtSliceName.Text = "header"
                          Assert.Equal("header|Jpeg|85", App.Form1.SliceDetails(1))
                          Assert.Equal("header", App.Form1.wndSliceLayoutDock.lstSlices.Items(0).Text)
                          Assert.False(App.Form1.saveState)
                          ' A rename is expected to refresh the size label as well.
                          Assert.Matches("^Size: [0-9.,]+ Kb$", panel.lblFileSize.Text)
                      End Sub)
    End Sub

    <Fact>
    Sub FormatChangeGivesAUsableValueAndItsValueList()
        RunOnUiThread(Sub()
                          Dim panel = ShowTwoSlices()
                          ' Jpeg's value 85 is not a GIF colour count, so a format change must
                          ' also replace the value; 256 is expected for GIF.
                          panel.cboSliceType.SelectedItem = "GIF"
                          Assert.Equal("Slice_1|GIF|256", App.Form1.SliceDetails(1))
                          Assert.Equal({"16", "32", "64", "128", "256"}, panel.numSliceCompression.Items.Cast(Of String)().ToArray())
                          Assert.Equal("GIF", App.Form1.wndSliceLayoutDock.lstSlices.Items(0).SubItems(1).Text)
                          panel.cboSliceType.SelectedItem = "PNG 8Bit"
                          Assert.Equal("Slice_1|PNG 8Bit|256", App.Form1.SliceDetails(1))
                          panel.cboSliceType.SelectedItem = "PNG 24Bit"
                          ' PNG 24Bit is expected to take the value 100 and disable the value
                          ' control.
                          Assert.Equal("Slice_1|PNG 24Bit|100", App.Form1.SliceDetails(1))
                          Assert.False(panel.numSliceCompression.Enabled)
                      End Sub)
    End Sub

    <Fact>
    Sub ValueChangeTakesOnlyAValueFromTheList()
        RunOnUiThread(Sub()
                          Dim panel = ShowTwoSlices()
                          panel.numSliceCompression.Text = "60"
                          Assert.Equal("Slice_1|Jpeg|60", App.Form1.SliceDetails(1))
                          ' Text that is not in the value list is ignored, so the stored value
                          ' stays 60.
                          panel.numSliceCompression.Text = "abc"
                          Assert.Equal("Slice_1|Jpeg|60", App.Form1.SliceDetails(1))
                      End Sub)
    End Sub

    <Fact>
    Sub MoveIsKeptInsideThePictureAndResizeSetsThePixelSize()
        RunOnUiThread(Sub()
                          Dim panel = ShowTwoSlices()
                          panel.numSliceX.Value = 30
                          panel.numSliceY.Value = 500
                          ' Y is clamped to the picture: 150 rows minus the slice's 30 pixel rows
                          ' (stored 29) gives 120.
                          Assert.Equal(New Rectangle(30, 120, 49, 29), App.Form1.SliceAreas(1))
                          ' The control itself is rewritten to the clamped value, so the panel and
                          ' the stored slice agree.
                          Assert.Equal(120D, panel.numSliceY.Value)
                          panel.numSliceWidth.Value = 80
                          panel.numSliceHeight.Value = 10
                          ' Width 80 and height 10 are pixel sizes and are stored one less, 79 and
                          ' 9.
                          Assert.Equal(New Rectangle(30, 120, 79, 9), App.Form1.SliceAreas(1))
                          Assert.Equal("80", App.Form1.wndSliceLayoutDock.lstSlices.Items(0).SubItems(2).Text)
                          ' Zoomed in, the slice is still kept inside the picture's own 200 pixels.
                          App.Form1.mnuZoomIn.PerformClick()
                          panel.numSliceX.Value = 500
                          ' The canvas is 400 wide after zooming in, but X is clamped against the
                          ' picture's 200 pixels: 200 minus the 80-pixel width gives 120.
                          Assert.Equal(120, App.Form1.SliceAreas(1).X)
                      End Sub)
    End Sub

    <Fact>
    Sub ShowingAnotherSliceChangesNoSlice()
        RunOnUiThread(Sub()
                          ShowTwoSlices()
                          ' ToArray takes copies, because the comparison below is against the live
                          ' arrays after showing slice 2 and then slice 1.
                          Dim areas = App.Form1.SliceAreas.ToArray()
                          Dim details = App.Form1.SliceDetails.ToArray()
                          App.Form1.activeSlice = 2
                          WebSlicer.Module1.updateProperties(2)
                          App.Form1.activeSlice = 1
                          WebSlicer.Module1.updateProperties(1)
                          Assert.Equal(areas, App.Form1.SliceAreas)
                          Assert.Equal(details, App.Form1.SliceDetails)
                          Assert.True(App.Form1.saveState)
                      End Sub)
    End Sub

End Class
