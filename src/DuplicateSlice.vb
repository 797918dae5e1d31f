''' <summary>
''' Adds copies of the active slice, each placed edge to edge after the one before it, across or
''' down, and kept inside the picture.
''' </summary>
Public Class DuplicateSlice

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim source As Integer = Form1.activeSlice
        If source = 0 Then
            MsgBox("Please select a slice first")
            Exit Sub
        End If
        Dim parts() As String = Split(Form1.SliceDetails(source), "|")
        Dim area As Rectangle = Form1.SliceAreas(source)
        For copy As Integer = 1 To CInt(numCopies.Value)
            If rdoAcross.Checked Then area.X += area.Width + 1 Else area.Y += area.Height + 1
            Dim i As Integer = addSlice(New Rectangle(area.X, area.Y, area.Width + 1, area.Height + 1), parts(1), parts(2))
            verifySliceLocation(i)
            area = Form1.SliceAreas(i)
        Next
        sliceLayoutChanged()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
