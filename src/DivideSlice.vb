''' <summary>
''' Replaces the active slice with rows x columns slices that cover its area exactly, each with its
''' format and value. It has gridOptions' controls.
''' </summary>
Public Class DivideSlice
    Inherits gridOptions

    Public Sub New()
        Me.Text = "Divide selected slice"
    End Sub

    Protected Overrides Function makeSlices(ByVal rows As Integer, ByVal columns As Integer) As Boolean
        Dim active As Integer = Form1.activeSlice
        If active = 0 Then
            MsgBox("Please select a slice first")
            Return False
        End If
        Dim parts() As String = Split(Form1.SliceDetails(active), "|")
        Dim a As Rectangle = Form1.SliceAreas(active)
        ' The active slice is taken out, and the slices after it move down one place.
        For i As Integer = active To Form1.sliceCount - 1
            Form1.SliceAreas(i) = Form1.SliceAreas(i + 1)
            Form1.SliceDetails(i) = Form1.SliceDetails(i + 1)
        Next
        Form1.sliceCount -= 1
        ReDim Preserve Form1.SliceAreas(Form1.sliceCount)
        ReDim Preserve Form1.SliceDetails(Form1.sliceCount)
        Form1.activeSlice = 0
        addSliceGrid(New Rectangle(a.X, a.Y, a.Width + 1, a.Height + 1), rows, columns, parts(1), parts(2))
        updateProperties(0)
        Return True
    End Function

End Class
