''' <summary>
''' Starts the main window through StartProgram and checks that the magnifier, slice properties and
''' slice layout panels all sit in the right dock site, which is 210 wide. A second test saves the
''' dock layout with the DotNetBar manager, loads it back, and checks that the panels' heights and
''' places are kept.
''' </summary>
Public Class StartTests

    <Fact>
    Sub StartShowsMainWindowWithItsThreePanels()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim f = App.Form1
                          Assert.True(f.Visible)
                          For Each panel As Control In New Control() {f.wndMagnifierDock, f.wndSlicePropertiesDock, f.wndSliceLayoutDock}
                              ' Each panel's parent is its bar, and the bar's parent is the dock
                              ' site.
                              Assert.Same(f.barRightDockSite, panel.Parent.Parent)
                              Assert.True(panel.Visible)
                          Next
                          Assert.Equal(210, f.barRightDockSite.Width)
                      End Sub)
    End Sub

    <Fact>
    Sub SavedPanelLayoutLoadsBackWithSameWindowsAndSizes()
        RunOnUiThread(Sub()
                          StartProgram()
                          Dim f = App.Form1
                          f.wndMagnifierDock.Parent.Height = 150
                          Dim file As String = Path.GetTempFileName()
                          ' The magnifier height is changed just before saving, so 150 after
                          ' loading shows the saved value, not a default.
                          f.DotNetBarManager1.SaveDefinition(file)
                          f.DotNetBarManager1.LoadDefinition(file)
                          Assert.Equal(150, f.wndMagnifierDock.Parent.Height)
                          Assert.Equal(190, f.wndSlicePropertiesDock.Parent.Height)
                          Assert.Same(f.barRightDockSite, f.wndSliceLayoutDock.Parent.Parent)
                          ' Loading must not add duplicate bars, so the site still holds three.
                          Assert.Equal(3, f.barRightDockSite.Controls.Count)
                      End Sub)
    End Sub

End Class
