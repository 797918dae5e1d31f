''' <summary>
''' Replaces the slice layout with a grid of rows x columns slices that covers the whole image.
''' </summary>
Public Class gridOptions

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If makeSlices(CInt(numRows.Value), CInt(numColumns.Value)) Then
            sliceLayoutChanged()
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes the slices; False when it cannot, after saying why.
    ''' </summary>
    Protected Overridable Function makeSlices(ByVal rows As Integer, ByVal columns As Integer) As Boolean
        Dim img As Image = winImage.PictureBox1.Image
        If img Is Nothing Then
            MsgBox("Please open an image first")
            Return False
        End If
        ClearAllSlices(1)
        Dim format As String = preferences.cboDefaultSliceFormat.Text
        addSliceGrid(New Rectangle(0, 0, img.Width, img.Height), rows, columns, format, defaultSliceValue(format))
        Return True
    End Function

End Class
