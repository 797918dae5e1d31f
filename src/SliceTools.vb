''' <summary>
''' Slice edits shared by the Slice Properties panel and the grid, duplicate and divide tools. The
''' slice arrays are kept as Form1 keeps them: 1-based, of equal length, with stored Width and
''' Height one less than the pixel size.
''' </summary>
Module SliceTools

    ''' <summary>
    ''' The value a new slice of this format gets, as Form1's mouse code gives it: the preference
    ''' default for Jpeg and GIF, 256 colours for PNG 8Bit and 100 for PNG 24Bit.
    ''' </summary>
    Public Function defaultSliceValue(ByVal format As String) As String
        Select Case format
            Case "Jpeg" : Return preferences.cboDefaultJpegCompression.Text
            Case "GIF" : Return preferences.cboDefaultGIFColors.Text
            Case "PNG 8Bit" : Return "256"
            Case Else : Return "100"
        End Select
    End Function

    ''' <summary>
    ''' Adds a slice covering the pixel rectangle area, named "Slice_N" with the first N from its
    ''' index up that no other slice has, and returns its index.
    ''' </summary>
    Public Function addSlice(ByVal area As Rectangle, ByVal format As String, ByVal value As String) As Integer
        Dim n As Integer = Form1.sliceCount + 1
        Do Until getSliceID("Slice_" & n) = 0
            n += 1
        Loop
        Form1.sliceCount += 1
        ReDim Preserve Form1.SliceAreas(Form1.sliceCount)
        ReDim Preserve Form1.SliceDetails(Form1.sliceCount)
        Form1.SliceDetails(Form1.sliceCount) = "Slice_" & n & "|" & format & "|" & value
        Form1.SliceAreas(Form1.sliceCount) = New Rectangle(area.X, area.Y, area.Width - 1, area.Height - 1)
        Return Form1.sliceCount
    End Function

    ''' <summary>
    ''' Adds rows x columns slices that together cover the pixel rectangle area exactly; the last
    ''' row and column take any remainder.
    ''' </summary>
    Public Sub addSliceGrid(ByVal area As Rectangle, ByVal rows As Integer, ByVal columns As Integer, ByVal format As String, ByVal value As String)
        Dim w As Integer = area.Width \ columns
        Dim h As Integer = area.Height \ rows
        For r As Integer = 0 To rows - 1
            For c As Integer = 0 To columns - 1
                Dim cellWidth As Integer = If(c = columns - 1, area.Width - w * c, w)
                Dim cellHeight As Integer = If(r = rows - 1, area.Height - h * r, h)
                addSlice(New Rectangle(area.X + w * c, area.Y + h * r, cellWidth, cellHeight), format, value)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Marks the layout unsaved and refreshes the Slice Layout list and the canvas.
    ''' </summary>
    Public Sub sliceLayoutChanged()
        Form1.saveState = False
        updateSliceList()
        Form1.PictureBox1.Invalidate()
    End Sub

End Module
