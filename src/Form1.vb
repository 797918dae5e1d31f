' Main window of the slicing tool: it shows an image in PictureBox1 and lets the user draw,
' select, move and resize rectangular slices over it, keeping them in the parallel 1-based arrays
' SliceAreas and SliceDetails. The picture box mouse handlers share a set of flag fields:
' MouseDown sets them up, MouseMove acts on them and MouseUp resets them, while Paint redraws
' every slice from the arrays on each Invalidate. Menu and toolbar handlers call the load, save,
' export and zoom routines. The form also registers itself as a message filter so files dropped
' from the shell open as images. Settings and the docking layout are loaded at start and saved
' when the form closes.
Imports System.Text
Imports WebSlicer.Module1

Public Class Form1
    Implements System.Windows.Forms.IMessageFilter

#Region "Declarations"

    ''' <summary>
    ''' Dock window instances created once with the form; DotNetBarManager1_ContainerLoadControl
    ''' attaches them to the matching docking containers when the layout definition is loaded.
    ''' </summary>
    Public wndMagnifierDock As New wndMagnifier
    Public wndSlicePropertiesDock As New wndSliceProperties
    Public wndSliceLayoutDock As New wndSliceLayout
    ''' <summary>
    ''' Set to False by every drag that creates, moves or resizes a slice; Form1_FormClosing checks
    ''' it to decide whether to ask about saving.
    ''' </summary>
    Public saveState As Boolean = True 'Boolean to record whether the slice layout is saved or not
    Public sb As New StringBuilder(256)
    ''' <summary>
    ''' Set on the first move step of a drag so the grab offset is captured only once;
    ''' PictureBox1_MouseUp clears them for the next drag.
    ''' </summary>
    Dim moveCheckXTrigger As Boolean
    Dim moveCheckYTrigger As Boolean
    ''' <summary>
    ''' Offset between the cursor and the slice's top-left corner when a move drag starts, kept so
    ''' the slice does not jump to the cursor.
    ''' </summary>
    Private initialMovePositionX As Integer
    Private initialMovePositionY As Integer
    Public appDataPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
    Public apppath As String = Application.StartupPath
    ''' <summary>
    ''' Slice rectangles in unzoomed image pixels; index 0 is never filled and sliceCount is the
    ''' upper bound, so valid slices are 1 to sliceCount.
    ''' </summary>
    Public SliceAreas() As Rectangle
    ''' <summary>
    ''' Parallel to SliceAreas; each entry is "name|format|value", e.g. "Slice_3|Jpeg|85", and Paint
    ''' finds the format by searching for the pipe-delimited format name.
    ''' </summary>
    Public SliceDetails() As String
    ''' <summary>
    ''' Index of the selected slice, or 0 when none is selected; edge and move handling in MouseMove
    ''' only runs when it is non-zero.
    ''' </summary>
    Public activeSlice As Integer = 0
    ''' <summary>
    ''' Set during a mouse move when the cursor is over an edge band or the body of the active
    ''' slice; if it stays False the status text is cleared.
    ''' </summary>
    Public inside As Boolean = False
    Public defaultFormat As String
    Public defaultCompression As Integer
    Public SliceMouseDown As Boolean
    ''' <summary>
    ''' Armed when New Slice mode is on; the first move of the next drag uses it to create a slice,
    ''' then hands over to drawingNew.
    ''' </summary>
    Public drawNew As Boolean
    Public sliceCount As Integer
    Public drawingNew As Boolean
    ''' <summary>
    ''' Each of these four flags marks which edge of the active slice is being dragged; once set
    ''' they hold until MouseUp, so resizing continues even if the cursor leaves the 5 pixel edge
    ''' band.
    ''' </summary>
    Public drawDown As Boolean
    Public drawUp As Boolean
    Public drawLeft As Boolean
    Public drawRight As Boolean
    ''' <summary>
    ''' Last cursor position in picture box coordinates, passed to drawMagnificationWindow at the
    ''' end of every paint.
    ''' </summary>
    Public mouseX As Integer
    Public mouseY As Integer
    ''' <summary>
    ''' Picture box point where the current drag began; it is the fixed corner for a newly drawn
    ''' slice.
    ''' </summary>
    Private startPos As Point

    ' Copied from WinUser.h include file: 
    Public Const WM_DROPFILES As Integer = &H233

    ' Copied from ShellAPI.h (Windows.pas for the constants)
    Private Declare Function DragAcceptFiles Lib "shell32.dll" (ByVal hwnd As IntPtr, ByVal accept As Boolean) As Long

    ''' <summary>
    ''' Win32 shell call used both to count the dropped files (index -1) and to copy each path into
    ''' a StringBuilder buffer.
    ''' </summary>
    Private Declare Function DragQueryFile Lib "shell32.dll" (ByVal hdrop As IntPtr, ByVal ifile As Integer, ByVal fname As System.Text.StringBuilder, ByVal fnsize As Integer) As Integer

    ''' <summary>
    ''' Releases the drop handle once every path has been read.
    ''' </summary>
    Private Declare Sub DragFinish Lib "Shell32.dll" (ByVal hdrop As IntPtr)

#End Region

#Region "Non-Leaking Events"
    ''' <summary>
    ''' Drawing and selection state is reset before the designer builds the controls, so no handler
    ''' can see stale flags.
    ''' </summary>
    Public Sub New()

        activeSlice = 0
        defaultFormat = "Jpeg"
        defaultCompression = 85
        SliceMouseDown = False
        drawNew = False
        sliceCount = 0
        drawingNew = False
        drawDown = False
        drawUp = False
        drawLeft = False
        drawRight = False
        ' drawTemp holds the fixed opposite edge during a top or left resize.
        drawTemp = 0

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Application.AddMessageFilter(Me)
        ' Reading Me.Handle creates the window handle if needed. Registering it lets the shell
        ' send WM_DROPFILES, which the filter added above catches in PreFilterMessage.
        DragAcceptFiles(Me.Handle, True)

    End Sub

    'Windows will load this when the application initializes
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start Evaluation check
        evalForm.lblAppName.Text = "Web Slicer"
        ' Configures the evaluation form before checking the serial; the dialog is shown modally
        ' only when the check fails, so start-up waits for it.
        evalForm.purchaseUrl = "http://www.slicervendor.example/products/web-slicer"
        evalForm.encryptionKey = "ENCRYPTION_KEY_PLACEHOLDER"
        evalForm.appPartIdent = "WS"
        Dim checkSerial As Boolean = evalForm.checkSerialNumber()
        If checkSerial = False Then
            evalForm.ShowDialog()
        End If

        ' A user-saved layout in the application data folder, written by Form1_FormClosing, takes
        ' priority over the default layout shipped in the startup folder.
        If My.Computer.FileSystem.FileExists(appDataPath & "\ui_layout.dnb") Then
            DotNetBarManager1.LoadDefinition(appDataPath & "\ui_layout.dnb")
        Else
            DotNetBarManager1.LoadDefinition(IO.Path.Combine(apppath, "ui_layout.dnb"))
        End If

        'Populate preferences drop down of jpeg compression levels from control
        preferences.cboDefaultJpegCompression.Items.Clear()
        ' Fills the list from 100 down to 1; the loop stops when h reaches 0, so 0 is never added.
        Dim h As Integer = 100
        Do Until h = 0
            preferences.cboDefaultJpegCompression.Items.Add(CStr(h))
            h += -1
        Loop

        ' Settings are loaded after the compression list is filled, so a saved compression value
        ' can match an existing entry.
        Call loadSettings()

    End Sub

    'Called by dotNetbarManager when dockable windows are loaded
    Private Sub DotNetBarManager1_ContainerLoadControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ContainerLoadControl
        ' Called once per dock item in the loaded definition; the item name must equal one of the
        ' three names below or the item gets no content.
        Dim wnd As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If wnd.Name = "wndMagnifier" Then
            Dim itemContainer As DevComponents.DotNetBar.DockContainerItem = CType(wnd, DevComponents.DotNetBar.DockContainerItem)
            itemContainer.Control = wndMagnifierDock
            wnd.Displayed = True
        End If

        If wnd.Name = "wndSliceProperties" Then
            Dim itemContainer As DevComponents.DotNetBar.DockContainerItem = CType(wnd, DevComponents.DotNetBar.DockContainerItem)
            itemContainer.Control = wndSlicePropertiesDock
            wnd.Displayed = True
        End If

        If wnd.Name = "wndSliceLayout" Then
            Dim itemContainer As DevComponents.DotNetBar.DockContainerItem = CType(wnd, DevComponents.DotNetBar.DockContainerItem)
            itemContainer.Control = wndSliceLayoutDock
            wnd.Displayed = True
        End If

    End Sub

#End Region

#Region "Main form Events"

    ''' <summary>
    ''' Builds a normalised rectangle from two corners dragged in any direction, e.g. (50,40) and
    ''' (20,70) give X=20, Y=40, Width=30, Height=30.
    ''' </summary>
    Private Function RectangleFromPoints(ByVal p1 As Point, _
        ByVal p2 As Point) As Rectangle

        Dim x, y As Integer

        If p1.X <= p2.X Then x = p1.X Else x = p2.X
        If p1.Y <= p2.Y Then y = p1.Y Else y = p2.Y
        Return New Rectangle(x, y, Math.Abs(p1.X - p2.X), Math.Abs(p1.Y - p2.Y))

    End Function

#Region "Drawing Form Events"

    ''' <summary>
    ''' Redraws all slices over the image, scaled by zoomFactor, then the magnifier; nothing is
    ''' drawn until an image is loaded.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        If IsNothing(PictureBox1.Image) Then
            Exit Sub
        End If


        Dim i As Integer

        Dim brushFill As SolidBrush = New SolidBrush(Color.FromArgb(65, Color.Yellow))
        Dim brushText As SolidBrush = New SolidBrush(Color.FromArgb(200, Color.Black))
        Dim penDraw As System.Drawing.Pen = New System.Drawing.Pen(Color.FromArgb(200, Color.Yellow), 1)

        Dim zoomOffsetSize As Integer = 0

        Dim textFont As New Font("Arial", 7)
        Dim formatLabel As String = ""

        ' Slice colours are picked in order Jpeg, GIF, PNG 8Bit, PNG 24Bit, so a later match
        ' overrides an earlier one, and the active slice is always drawn in green.
        For i = 1 To sliceCount
            If Not SliceAreas(i) = Nothing Then

                'Draw rectangle with colour samples appropriate to each slice format
                If Not InStr(SliceDetails(i), "|Jpeg|") = 0 Then
                    brushFill.Color = Color.FromArgb(65, Color.DarkMagenta)
                    penDraw.Color = Color.FromArgb(200, Color.DarkMagenta)
                    formatLabel = "Jpeg"
                End If

                If Not InStr(SliceDetails(i), "|GIF|") = 0 Then
                    brushFill.Color = Color.FromArgb(65, Color.Cyan)
                    penDraw.Color = Color.FromArgb(200, Color.Cyan)
                    formatLabel = "GIF"
                End If

                If Not InStr(SliceDetails(i), "|PNG 8Bit|") = 0 Then
                    brushFill.Color = Color.FromArgb(65, Color.Aquamarine)
                    penDraw.Color = Color.FromArgb(200, Color.Aquamarine)
                    formatLabel = "PNG8"
                End If

                If Not InStr(SliceDetails(i), "|PNG 24Bit|") = 0 Then
                    brushFill.Color = Color.FromArgb(65, Color.Coral)
                    penDraw.Color = Color.FromArgb(200, Color.Coral)
                    formatLabel = "PNG24"
                End If

                If activeSlice = i Then
                    brushFill.Color = Color.FromArgb(65, Color.Green)
                    penDraw.Color = Color.FromArgb(200, Color.Green)

                    'Draw the resize handles for the active slice
                    If zoomFactor = 1 Then
                        ' Four 8 by 8 squares centred on the midpoints of the left, right, top and
                        ' bottom edges; they are drawn only at zoom 1, which is also the only zoom
                        ' at which MouseMove resizes.
                        e.Graphics.DrawRectangle(penDraw, New Rectangle(SliceAreas(i).X * zoomFactor - 4, SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor / 2 - 4, 8, 8))
                        e.Graphics.DrawRectangle(penDraw, New Rectangle(SliceAreas(i).Width * zoomFactor + SliceAreas(i).X * zoomFactor - 4, SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor / 2 - 4, 8, 8))
                        e.Graphics.DrawRectangle(penDraw, New Rectangle(SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor / 2 - 4, SliceAreas(i).Y * zoomFactor - 4, 8, 8))
                        e.Graphics.DrawRectangle(penDraw, New Rectangle(SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor / 2 - 4, SliceAreas(i).Height * zoomFactor + SliceAreas(i).Y * zoomFactor - 4, 8, 8))
                    End If
                End If

                'Draw the text label that sits inside the main box with the slice name and format
                e.Graphics.DrawString(Mid(SliceDetails(i), 1, InStr(SliceDetails(i), "|") - 1) & " - " & formatLabel, textFont, brushText, _
                    New Point(SliceAreas(i).X * zoomFactor + 2, SliceAreas(i).Y * zoomFactor + 2))


                ' At zoom 1 the extra pixel added to the size below is taken away again, so the
                ' box matches the slice exactly.
                If zoomFactor = 1 Then
                    zoomOffsetSize = 1
                Else
                    zoomOffsetSize = 0
                End If

                'Draw the main semi-transparent box and the border to indicate the slice area
                e.Graphics.FillRectangle(brushFill, SliceAreas(i).X * zoomFactor - (zoomFactor - 1), SliceAreas(i).Y * zoomFactor - (zoomFactor - 1), SliceAreas(i).Width * zoomFactor + (zoomFactor * 2 - zoomFactor) - (zoomOffsetSize * zoomFactor), SliceAreas(i).Height * zoomFactor + (zoomFactor * 2 - zoomFactor) - (zoomOffsetSize * zoomFactor))
                e.Graphics.DrawRectangle(penDraw, SliceAreas(i).X * zoomFactor - (zoomFactor - 1), SliceAreas(i).Y * zoomFactor - (zoomFactor - 1), SliceAreas(i).Width * zoomFactor + (zoomFactor * 2 - zoomFactor) - (zoomOffsetSize * zoomFactor), SliceAreas(i).Height * zoomFactor + (zoomFactor * 2 - zoomFactor) - (zoomOffsetSize * zoomFactor))
            End If
        Next

        ' CInt turns True into -1 and False into 0, so the magnifier receives -1 for each edge
        ' flag that is set.
        drawMagnificationWindow(CInt(drawRight), CInt(drawLeft), CInt(drawUp), CInt(drawDown), mouseX, mouseY)
        ' The GDI objects are made afresh on every paint and freed here.
        brushFill.Dispose()
        brushText.Dispose()
        penDraw.Dispose()
        textFont.Dispose()

    End Sub

    ''' <summary>
    ''' Arms drawNew so the next drag on the picture creates a slice.
    ''' </summary>
    Private Sub newSliceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drawNew = True
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If IsNothing(PictureBox1.Image) Then
            Exit Sub
        End If


        ' The drag start point is recorded even in pointer mode, but only a drag that starts while
        ' drawNew is armed uses it.
        startPos = e.Location
        If btnNewSlice.CheckState = CheckState.Checked Then
            Me.Cursor = Cursors.Cross
        End If
        SliceMouseDown = True

    End Sub

    ''' <summary>
    ''' Drives every drag on the picture: first it updates the coordinate display, then either
    ''' creates and sizes a new slice, or resizes or moves the active slice.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        Dim mouseX, mouseY As Integer
        Dim i As Integer

        If IsNothing(PictureBox1.Image) Then
            Exit Sub
        End If


        ' The local mouseX and mouseY hide the fields and are offset by the form position; the
        ' move code below only uses their differences, so the offset cancels out.
        mouseX = e.Location.X - Me.Left
        mouseY = e.Location.Y - Me.Top

        wndMagnifierDock.lblCurrentX.Text = e.Location.X
        wndMagnifierDock.lblCurrentY.Text = e.Location.Y

        Me.mouseX = e.Location.X
        Me.mouseY = e.Location.Y

        ' Slice editing is limited to zoom 1, so every zoomFactor product further down equals the
        ' raw coordinate.
        If Not zoomFactor = 1 Then Exit Sub

        'If drawing new slice then show relevant cursor
        If Not SliceMouseDown Then
            If drawNew Or drawingNew Then
                Me.Cursor = Cursors.Cross
            Else
                Me.Cursor = Cursors.Default
            End If
        End If

        If SliceMouseDown Then
            ' The first move of a drag in New Slice mode grows both arrays by one, keeping
            ' existing entries, and fills in default details based on the preferred format.
            If drawNew Then
                sliceCount = sliceCount + 1
                ReDim Preserve SliceAreas(sliceCount)
                ReDim Preserve SliceDetails(sliceCount)
                'Set default details for new slice which can be changed later
                If preferences.cboDefaultSliceFormat.Text = "Jpeg" Then SliceDetails(sliceCount) = "Slice_" & sliceCount & "|Jpeg|" & preferences.cboDefaultJpegCompression.Text
                If preferences.cboDefaultSliceFormat.Text = "GIF" Then SliceDetails(sliceCount) = "Slice_" & sliceCount & "|GIF|" & preferences.cboDefaultGIFColors.Text
                If preferences.cboDefaultSliceFormat.Text = "PNG 8Bit" Then SliceDetails(sliceCount) = "Slice_" & sliceCount & "|PNG 8Bit|256"
                If preferences.cboDefaultSliceFormat.Text = "PNG 24Bit" Then SliceDetails(sliceCount) = "Slice_" & sliceCount & "|PNG 24Bit|100"

                StatusStrip1.Text = "Create New Slice - Click and Drag to specify position and size"
                activeSlice = sliceCount
                drawNew = False
                drawingNew = True
            End If

            ' Each later move of this drag resizes the new slice from startPos to the cursor and
            ' leaves before the edge logic, so drawing never turns into a resize.
            If drawingNew Then
                SliceAreas(sliceCount) = RectangleFromPoints(startPos, e.Location)
                StatusStrip1.Text = "Create New Slice - Click and Drag to specify position and size"
                Me.Cursor = Cursors.Cross
                activeSlice = sliceCount
                PictureBox1.Invalidate()
                saveState = False
                Exit Sub
            End If

            PictureBox1.Invalidate()

        End If

        ' The checks below use 5 pixel bands inside the active slice. The If/Else chain gives the
        ' top edge priority, then bottom, right, left and finally the body for moving.
        inside = False

        'Resizing edges, at first, top and bottom are detected, after mouse is correctly placed to operate on a horizontal (up/down) edge, drawDown and drawUp are flags set which then trigger sizing code further down
        'which causes drawTemp  (initially set as the box edge) to operate as a dragging detection start point)

        If Not activeSlice = 0 Then
            i = activeSlice
            ' The top band leaves out 5 pixels at each end so the corners do not count as the top
            ' edge.
            If e.Location.X >= SliceAreas(i).X * zoomFactor + 5 And e.Location.X <= SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor - 5 And e.Location.Y >= SliceAreas(i).Y * zoomFactor And e.Location.Y <= SliceAreas(i).Y * zoomFactor + 5 And Not drawDown Then
                statActiveRect.Text = "Drag top edge to resize current slice"
                Me.Cursor = Cursors.SizeNS
                inside = True
                ' The bottom edge is stored so a top resize keeps it fixed: with Y=100 and
                ' Height=50, drawTemp is 150, and dragging to Y=90 gives Height 60 and Y 90.
                drawTemp = SliceAreas(activeSlice).Bottom
                If SliceMouseDown And Not activeSlice = 0 Then drawUp = True
            End If
            If drawUp Then
                ' A top resize stops at the picture's top edge, since negative Y is ignored.
                If e.Location.Y >= 0 Then
                    SliceAreas(activeSlice).Height = drawTemp - e.Location.Y
                    SliceAreas(activeSlice).Y = e.Location.Y
                End If

                saveState = False
            Else
                If e.Location.X >= SliceAreas(i).X * zoomFactor + 5 And e.Location.X <= SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor - 5 And e.Location.Y >= SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor - 5 And e.Location.Y <= SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor And Not drawUp Then
                    statActiveRect.Text = "Drag bottom edge to resize current slice"
                    Me.Cursor = Cursors.SizeNS
                    inside = True
                    If SliceMouseDown And Not activeSlice = 0 Then drawDown = True
                End If
                If drawDown Then
                    ' A bottom resize keeps Y and sets the height to the distance from the top to
                    ' the cursor.
                    SliceAreas(activeSlice).Height = e.Location.Y - SliceAreas(activeSlice).Y
                    saveState = False
                Else
                    If e.Location.X >= SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor - 5 And e.Location.X <= SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor And e.Location.Y >= SliceAreas(i).Y * zoomFactor + 5 And e.Location.Y <= SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor - 5 And Not drawLeft Then
                        statActiveRect.Text = "Drag right edge to resize current slice"
                        Me.Cursor = Cursors.SizeWE
                        inside = True
                        If SliceMouseDown And Not activeSlice = 0 Then drawRight = True
                    End If
                    If drawRight Then
                        ' A right resize keeps X and sets the width to the distance from the left
                        ' edge to the cursor.
                        SliceAreas(activeSlice).Width = e.Location.X - SliceAreas(activeSlice).X
                        saveState = False
                    Else
                        If e.Location.X >= SliceAreas(i).X * zoomFactor And e.Location.X <= SliceAreas(i).X * zoomFactor + 5 And e.Location.Y >= SliceAreas(i).Y * zoomFactor + 5 And e.Location.Y <= SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor - 5 And Not drawRight Then
                            statActiveRect.Text = "Drag left edge to resize current slice"
                            Me.Cursor = Cursors.SizeWE
                            inside = True
                            ' The right edge is stored so a left resize keeps it fixed; negative X
                            ' is ignored below.
                            drawTemp = SliceAreas(activeSlice).Right
                            If SliceMouseDown And Not activeSlice = 0 Then drawLeft = True
                        End If
                        If drawLeft Then
                            If e.Location.X >= 0 Then
                                SliceAreas(activeSlice).Width = drawTemp - e.Location.X
                                SliceAreas(activeSlice).X = e.Location.X
                            End If

                            saveState = False
                        Else
                            ' The body test is the slice shrunk by 5 pixels on every side, so edge
                            ' bands and the body never overlap.
                            If e.Location.X >= SliceAreas(i).X * zoomFactor + 5 And e.Location.X <= SliceAreas(i).X * zoomFactor + SliceAreas(i).Width * zoomFactor - 5 And e.Location.Y >= SliceAreas(i).Y * zoomFactor + 5 And e.Location.Y <= SliceAreas(i).Y * zoomFactor + SliceAreas(i).Height * zoomFactor - 5 Then
                                inside = True
                                statActiveRect.Text = "Drag to move current slice"

                                'If we haven't drawn new, drag the position for the current slice
                                If SliceMouseDown And Not activeSlice = 0 Then
                                    Me.Cursor = Cursors.SizeAll

                                    ' The grab offset is taken on the first move of the drag.
                                    ' Example: slice X=100 and cursor at 130 give offset 30;
                                    ' moving to 150 then sets X to 120.
                                    If moveCheckYTrigger = False Then
                                        initialMovePositionY = mouseY - SliceAreas(i).Y
                                        moveCheckYTrigger = True
                                    End If
                                    If moveCheckXTrigger = False Then
                                        initialMovePositionX = mouseX - SliceAreas(i).X
                                        moveCheckXTrigger = True
                                    End If

                                    SliceAreas(i).X = mouseX - initialMovePositionX
                                    SliceAreas(i).Y = mouseY - initialMovePositionY

                                    ' The slice is kept inside the picture box with one pixel to
                                    ' spare: in an 800 pixel wide box, a 100 pixel wide slice
                                    ' stops at X=699.
                                    If SliceAreas(i).X < 0 Then SliceAreas(i).X = 0
                                    If SliceAreas(i).Y < 0 Then SliceAreas(i).Y = 0
                                    If SliceAreas(i).X > PictureBox1.Width - SliceAreas(i).Width - 1 Then
                                        SliceAreas(i).X = PictureBox1.Width - SliceAreas(i).Width - 1
                                    End If
                                    If SliceAreas(i).Y > PictureBox1.Height - SliceAreas(i).Height - 1 Then
                                        SliceAreas(i).Y = PictureBox1.Height - SliceAreas(i).Height - 1
                                    End If

                                    saveState = False
                                Else

                                End If
                            Else

                            End If
                        End If
                    End If
                End If
            End If
        End If


        If inside = False Then
            StatusStrip1.Text = ""
            StatusStrip1.Refresh()
        End If

        PictureBox1.Invalidate()
        ' The properties panel is refreshed on every move, so it follows live resizing and moving.
        updateProperties(activeSlice)

    End Sub

    ''' <summary>
    ''' Ends any drag: all drag flags and the grab offset triggers are cleared, so the next
    ''' MouseDown starts fresh.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If IsNothing(PictureBox1.Image) Then
            Exit Sub
        End If

        'Set flags to false to terminate cursor movement and configuration
        SliceMouseDown = False
        drawNew = False
        drawingNew = False
        Me.Cursor = Cursors.Default
        moveCheckXTrigger = False
        moveCheckYTrigger = False
        drawDown = False
        drawUp = False
        drawLeft = False
        drawRight = False
        drawTemp = 0

        statActiveRect.Text = ""

        'run slice preview
        Call slicePreview(False)

        'Refresh the slice layout listview
        updateSliceList()

        ' With the "revert" drawing mode, each drawn slice switches back to the pointer. Otherwise
        ' drawNew is armed again while New Slice stays checked, so the next drag draws another
        ' slice.
        If preferences.cboDrawingMode.Text = "Revert to Pointer after drawing slice" Then
            btnNewSlice.CheckState = CheckState.Unchecked
            btnPointer.CheckState = CheckState.Checked
            drawNew = False
        End If
        If btnNewSlice.CheckState = CheckState.Checked Then drawNew = True
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Selects the lowest-numbered slice that contains the click point, bounds included, or clears
    ''' the selection when none does. Slices are compared at the current zoom, so selection works at
    ''' any zoom.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        If IsNothing(PictureBox1.Image) Then
            Exit Sub
        End If
        Dim ia As Integer
        activeSlice = 0

        'Loop round all slices and determine if the point clicked is inside a slice area, set it as active if so
        For ia = 1 To sliceCount
            If e.Location.X >= SliceAreas(ia).X * zoomFactor And e.Location.X <= SliceAreas(ia).X * zoomFactor + SliceAreas(ia).Width * zoomFactor And e.Location.Y >= SliceAreas(ia).Y * zoomFactor And e.Location.Y <= SliceAreas(ia).Y * zoomFactor + SliceAreas(ia).Height * zoomFactor Then
                activeSlice = ia
                updateProperties(activeSlice)
                Exit For
            End If
        Next

        PictureBox1.Invalidate()

    End Sub

#End Region

    ''' <summary>
    ''' Yes saves, No discards and Cancel aborts the close. On Yes or No the form then saves
    ''' settings and the docking layout.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msgBoxResult As Integer
        If Not saveState Then
            msgBoxResult = MsgBox("Your Slice Layout is unsaved, do you want to save first?", MsgBoxStyle.YesNoCancel, "Web Slicer")
            If msgBoxResult = vbCancel Then
                e.Cancel = True
                Exit Sub
            End If

            If msgBoxResult = vbYes Then
                Call saveSliceLayout()
            End If
            saveState = True
        End If


        ' The docking layout is written to the application data folder, which Form1_Load reads
        ' first next time.
        saveSettings()

        'Save DotNetBar layout definitions to file
        DotNetBarManager1.SaveDefinition(appDataPath & "\ui_layout.dnb")

        ' Application.Exit closes every form again, this one included; under Mono that call comes
        ' back here, so it is made only once.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()

    End Sub

#End Region

#Region "Menu Events"

    Private Sub OpenImageToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenImageToolStripMenuItem3.Click
        loadImage()
    End Sub

    Private Sub btnOpenImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenImage.Click
        loadImage()
    End Sub

    ''' <summary>
    ''' An empty string is passed to loadSliceLayout here, the same as from the menu item below.
    ''' </summary>
    Private Sub btnOpenSliceLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSliceLayout.Click
        loadSliceLayout("")
    End Sub

    Private Sub OpenSliceLayoutToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSliceLayoutToolStripMenuItem3.Click
        loadSliceLayout("")
    End Sub

    Private Sub btnSaveLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLayout.Click
        saveSliceLayout()
    End Sub

    Private Sub SaveSliceLayoutToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSliceLayoutToolStripMenuItem3.Click
        saveSliceLayout()
    End Sub

    Private Sub btnExportSlices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportSlices.Click
        exportSlices(1, "", 1)
    End Sub

    Private Sub ExportSlicesToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSlicesToolStripMenuItem3.Click
        exportSlices(1, "", 1)
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Application.Exit()
    End Sub

    Private Sub btnPointer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPointer.Click
        drawNew = False
        btnPointer.CheckState = CheckState.Checked
        btnNewSlice.CheckState = CheckState.Unchecked
    End Sub

    Private Sub btnNewSlice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewSlice.Click
        drawNew = True
        btnPointer.CheckState = CheckState.Unchecked
        btnNewSlice.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Duplication needs a selected slice; activeSlice is 0 when nothing is selected.
    ''' </summary>
    Private Sub btnDuplicateSlice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicateSlice.Click
        If IsNothing(activeSlice) Then
            MsgBox("Please select a slice first")
        Else
            If activeSlice = 0 Then
                MsgBox("Please select a slice first")
            Else
                DuplicateSlice.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The title shows the current layout file name when one is set, otherwise just the application
    ''' name.
    ''' </summary>
    Private Sub timerSliceState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerSliceState.Tick
        If Not sliceFilename = "" Then
            If saveState = False Then
                Me.Text = "Web Slicer - " & sliceFilename
            Else
                Me.Text = "Web Slicer - " & sliceFilename
            End If
        Else
            Me.Text = "Web Slicer"

        End If
    End Sub

    Private Sub NewSliceLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSliceLayoutToolStripMenuItem.Click
        ClearAllSlices(0)
    End Sub

    Private Sub DebugWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugWindowToolStripMenuItem.Click
        'Debug only
        winSlice.Show()
        winImage.Show()
    End Sub

    ''' <summary>
    ''' Clearing the shared sliceFilename first means saveSliceLayout starts without the current
    ''' file name, and the title timer shows the bare name until a new one is set.
    ''' </summary>
    Private Sub SaveSliceLayoutAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSliceLayoutAsToolStripMenuItem.Click
        sliceFilename = ""
        saveSliceLayout()
    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        preferences.Show()

    End Sub

    Private Sub WebSlicerWEBSITEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebSlicerWEBSITEToolStripMenuItem.Click
        Dim strWebAddress As String = "http://www.slicervendor.example/products/web-slicer"

        ' Process.Start on a URL opens it with the default browser.
        Process.Start(strWebAddress)
    End Sub

    Private Sub AboutWebSlicerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutWebSlicerToolStripMenuItem.Click
        about.Show()
    End Sub

    Private Sub btnGridLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridLayout.Click
        gridOptions.Show()
    End Sub

    Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomIn.Click
        ' Zoom is limited to 1 through 5. New slice drawing is turned off while zoomed because
        ' MouseMove only edits slices at zoom 1.
        zoomFactor += 1
        If zoomFactor > 5 Then
            zoomFactor = 5
        End If

        ZoomImage(PictureBox1.Image, zoomFactor)


        btnNewSlice.Enabled = False
        btnPointer.CheckState = CheckState.Checked
        btnNewSlice.CheckState = CheckState.Unchecked
    End Sub

    Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOut.Click
        zoomFactor -= 1
        If zoomFactor < 1 Then
            zoomFactor = 1
        End If
        ZoomImage(PictureBox1.Image, zoomFactor)

        ' New slice drawing comes back only at zoom 1, and pointer mode is forced on so drawNew is
        ' not left armed.
        If zoomFactor = 1 Then
            btnNewSlice.Enabled = True
            btnPointer.CheckState = CheckState.Checked
            btnNewSlice.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Handles a dropped file.
    ''' </summary>
    ''' <param name="file">The file that's being dropped.</param>
    Public Sub HandleDroppedFiles(ByVal file As String)
        ' Check and see if a valid file was dropped
        If Len(file) > 0 Then
            ' Any non-empty path is passed to loadImage; empty strings are ignored.
            Call loadImage(file)
        End If

    End Sub

    ''' <summary>
    ''' Sees messages for the whole application before they are dispatched; only WM_DROPFILES is
    ''' handled, and it returns True so the message goes no further.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        Dim i As Integer

        If m.Msg = WM_DROPFILES Then
            ' An index of -1 asks DragQueryFile for the number of dropped files rather than a file
            ' name.
            Dim HowManyFiles As Integer = DragQueryFile(m.WParam, -1, Nothing, 0)
            For i = 0 To HowManyFiles
                ' Each path is read into a fresh 256 character buffer, whose capacity is passed as
                ' the size limit.
                Dim filePathBuilder As New System.Text.StringBuilder(256)
                DragQueryFile(m.WParam, i, filePathBuilder, filePathBuilder.Capacity)
                HandleDroppedFiles(filePathBuilder.ToString())
            Next i
            DragFinish(m.WParam)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub UserGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        ' The help file is opened from the help folder under the startup path through its shell
        ' file association.
        Dim strtarget As String = IO.Path.Combine(apppath, "help", "Web Slicer User Guide.chm")

        Process.Start(strtarget)
    End Sub

    Private Sub btnZoomReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomReset.Click
        ' Resetting to zoom 1 re-enables slice drawing and puts the pointer back on, as zooming
        ' out to 1 does.
        zoomFactor = 1
        ZoomImage(PictureBox1.Image, zoomFactor)

        If zoomFactor = 1 Then
            btnNewSlice.Enabled = True
            btnPointer.CheckState = CheckState.Checked
            btnNewSlice.CheckState = CheckState.Unchecked
        End If
    End Sub


#End Region

End Class
