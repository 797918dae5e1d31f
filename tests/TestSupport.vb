Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Linq

''' <summary>
''' Runs each test on a thread of its own, where the program's default form instances (Form1,
''' preferences, winImage, ...) are new, as they are when the program starts.
''' </summary>
Module TestSupport

    ReadOnly Property App As Global.WebSlicer.My.MyProject.MyForms
        Get
            Return Global.WebSlicer.My.MyProject.Forms
        End Get
    End Property

    Sub RunOnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        WebSlicer.Module1.zoomFactor = 1
        WebSlicer.Module1.sliceFilename = ""
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Starts the main window as the program does: its Load shows the evaluation dialog, which the
    ''' user continues, then places the dock windows and loads the settings.
    ''' </summary>
    Sub StartProgram()
        ' A fresh machine: no settings and no layout saved by an earlier close.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\GarbeVo\Web Slicer", False)
        File.Delete(App.Form1.appDataPath & "\ui_layout.dnb")
        ' The program's folder, where the build puts WebSlicer.exe and its default layout.
        App.Form1.apppath = AppDomain.CurrentDomain.BaseDirectory
        AddHandler App.evalForm.Shown, Sub() App.evalForm.btnContinue.PerformClick()
        App.Form1.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes a width x height image whose pixel (x, y) has the colour (x, y, 100) and returns its path.
    ''' </summary>
    Function WriteImage(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "webslicer-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name)
        Using bmp As New Bitmap(width, height)
            For y As Integer = 0 To height - 1
                For x As Integer = 0 To width - 1
                    bmp.SetPixel(x, y, Color.FromArgb(x Mod 256, y Mod 256, 100))
                Next
            Next
            bmp.Save(file, If(name.EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png))
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Starts the program and opens a width x height image in it, as File > Open Image does.
    ''' </summary>
    Function StartWithImage(ByVal width As Integer, ByVal height As Integer) As String
        StartProgram()
        Dim file As String = WriteImage("picture.png", width, height)
        WebSlicer.Module1.loadImage(file)
        Return file
    End Function

    ''' <summary>
    ''' Replaces the layout with these slices, given as stored rectangles (Width and Height one less
    ''' than the pixel size) and "name|format|value" details.
    ''' </summary>
    Sub SetSlices(ByVal areas() As Rectangle, ByVal details() As String)
        Dim f = App.Form1
        f.sliceCount = areas.Length
        f.SliceAreas = New Rectangle() {Rectangle.Empty}.Concat(areas).ToArray()
        f.SliceDetails = New String() {Nothing}.Concat(details).ToArray()
        f.activeSlice = 0
        WebSlicer.Module1.updateSliceList()
    End Sub

    ''' <summary>
    ''' Raises a mouse event (OnMouseDown, OnMouseMove, OnMouseUp, OnMouseClick) on a control, as a
    ''' left-button action of the user at (x, y).
    ''' </summary>
    Sub Mouse(ByVal target As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        Dim m = GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Presses the mouse on the canvas at the first point, moves it through the others and
    ''' releases it at the last.
    ''' </summary>
    Sub Drag(ByVal ParamArray points() As Point)
        Dim canvas As PictureBox = App.Form1.PictureBox1
        Mouse(canvas, "OnMouseDown", points(0).X, points(0).Y)
        For Each p As Point In points
            Mouse(canvas, "OnMouseMove", p.X, p.Y)
        Next
        Mouse(canvas, "OnMouseUp", points(points.Length - 1).X, points(points.Length - 1).Y)
    End Sub

End Module
