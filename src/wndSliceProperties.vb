''' <summary>
''' Shows the active slice (updateProperties fills the controls, on every mouse move over the
''' canvas) and applies the user's edits to it. Each handler acts only when its control's value
''' differs from the slice's own, so showing a slice never rewrites one.
''' </summary>
Public Class wndSliceProperties

    ''' <summary>
    ''' The slice these controls show, or 0 while they show none: the panel is disabled then, and
    ''' also while it is being built.
    ''' </summary>
    Private Function shownSlice() As Integer
        If Not TableLayoutPanel1.Enabled Then Return 0
        Return Form1.activeSlice
    End Function

    Private Sub sliceEdited()
        sliceLayoutChanged()
        slicePreview(False)
    End Sub

    Private Sub setDetail(ByVal part As Integer, ByVal value As String)
        Dim parts() As String = Split(Form1.SliceDetails(Form1.activeSlice), "|")
        parts(part) = value
        Form1.SliceDetails(Form1.activeSlice) = Join(parts, "|")
    End Sub

    Private Function detail(ByVal part As Integer) As String
        Return Split(Form1.SliceDetails(Form1.activeSlice), "|")(part)
    End Function

    Private Sub txtSliceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSliceName.TextChanged
        Dim name As String = verifyName(txtSliceName.Text)
        If shownSlice() = 0 OrElse detail(0) = name Then Exit Sub
        setDetail(0, name)
        sliceEdited()
    End Sub

    Private Sub cboSliceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSliceType.SelectedIndexChanged
        ' The value list follows the format shown, whether the user or updateProperties chose it.
        setCompression(LCase(cboSliceType.Text))
        If shownSlice() = 0 OrElse detail(1) = cboSliceType.Text Then Exit Sub
        setDetail(1, cboSliceType.Text)
        setDetail(2, defaultSliceValue(cboSliceType.Text))
        numSliceCompression.Text = detail(2)
        numSliceCompression.Enabled = numSliceCompression.Items.Count > 0
        sliceEdited()
    End Sub

    Private Sub numSliceCompression_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSliceCompression.TextChanged, numSliceCompression.SelectedIndexChanged
        ' Only a value from the list is taken, so a half-typed or mistyped value is not.
        If shownSlice() = 0 OrElse detail(2) = numSliceCompression.Text OrElse Not numSliceCompression.Items.Contains(numSliceCompression.Text) Then Exit Sub
        setDetail(2, numSliceCompression.Text)
        sliceEdited()
    End Sub

    Private Sub numSliceX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSliceX.ValueChanged
        Dim i As Integer = shownSlice()
        If i = 0 OrElse Form1.SliceAreas(i).X = numSliceX.Value Then Exit Sub
        Form1.SliceAreas(i).X = numSliceX.Value
        verifySliceLocation(i)
        updateProperties(i)
        sliceEdited()
    End Sub

    Private Sub numSliceY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSliceY.ValueChanged
        Dim i As Integer = shownSlice()
        If i = 0 OrElse Form1.SliceAreas(i).Y = numSliceY.Value Then Exit Sub
        Form1.SliceAreas(i).Y = numSliceY.Value
        verifySliceLocation(i)
        updateProperties(i)
        sliceEdited()
    End Sub

    Private Sub numSliceWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSliceWidth.ValueChanged
        Dim i As Integer = shownSlice()
        If i = 0 OrElse Form1.SliceAreas(i).Width = numSliceWidth.Value - 1 Then Exit Sub
        Form1.SliceAreas(i).Width = numSliceWidth.Value - 1
        sliceEdited()
    End Sub

    Private Sub numSliceHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSliceHeight.ValueChanged
        Dim i As Integer = shownSlice()
        If i = 0 OrElse Form1.SliceAreas(i).Height = numSliceHeight.Value - 1 Then Exit Sub
        Form1.SliceAreas(i).Height = numSliceHeight.Value - 1
        sliceEdited()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        slicePreview(True)
    End Sub

End Class
