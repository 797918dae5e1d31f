''' <summary>
''' Lets the user reorder, delete and align the slices listed in lstSlices, and keeps the shared
''' slice state on Form1 in step with that list. Each list item's Tag holds the slice id, then '¬',
''' then the slice's details and its area as 'X|Y|W|H' after a '#SliceParams#' marker. Reordering is
''' a drag and drop within the list: ItemDrag starts it with the selected items, DragEnter accepts
''' only that payload, and DragDrop moves the items. Clicking an item makes it Form1.activeSlice,
''' which the align buttons use as the reference slice, while deleting rebuilds Form1's slice arrays
''' from the remaining tags.
''' </summary>
Public Class wndSliceLayout
    Public selectedOrder As String = ""
    Private Sub lstSlices_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstSlices.DragDrop
        Dim i As Integer = 0
        Dim MousePoint As Point
        Dim ClientMousePoint As Point
        Dim DropIndex As Integer
        Dim DropItem As ListViewItem
        Dim TargetIndex As Integer
        Dim CurrentItem As ListViewItem
        Dim MovedItems(0) As ListViewItem

        If Me.lstSlices.SelectedItems.Count() = 0 Then

            Exit Sub

        End If

        'Get the mouse position.
        MousePoint = New Point(e.X, e.Y)
        ' e.X and e.Y are screen coordinates, so they are converted to the list's own coordinates
        ' before hit-testing.
        ClientMousePoint = Me.lstSlices.PointToClient(MousePoint)

        'Get the index.
        DropItem = lstSlices.GetItemAt(ClientMousePoint.X, ClientMousePoint.Y)

        ' A drop on empty space, such as below the last item, hits no item and cancels the move.
        If DropItem Is Nothing Then

            Exit Sub

        End If

        'Create the required target index.
        DropIndex = DropItem.Index()

        'Create an array of the dragged items. If you wanted to check them then now would be the time...
        ReDim MovedItems(Me.lstSlices.SelectedItems.Count())

        ' The selection is copied first because each Remove below changes SelectedItems, and the
        ' later loop reads its items from this snapshot.
        For i = 0 To Me.lstSlices.SelectedItems.Count() - 1

            MovedItems(i) = Me.lstSlices.SelectedItems(i)

        Next

        'Remember - The process of inserting moves the current item down by the insertion index so
        'we need to take this increment into account.
        For i = 0 To Me.lstSlices.SelectedItems.Count() - 1

            'Get the currently selected item.
            CurrentItem = MovedItems(i)

            'Get the target index for this addition into the main listview.
            TargetIndex = DropIndex
            ' Dropping onto an item that is itself being moved ends the whole move, and any items
            ' already moved stay in their new place.
            If TargetIndex = CurrentItem.Index() Then

                Exit Sub
            Else
                ' Moving down, the original still sits above the target and is removed only after
                ' the insert, so inserting one past the drop item lands the copy on it. For
                ' example, item 2 dropped on item 5 is inserted at 6 and ends at 5 once index 2 is
                ' removed.
                If CurrentItem.Index() < TargetIndex Then

                    TargetIndex += 1

                Else
                    ' Moving up, each later item goes one slot further down so the moved items
                    ' keep their order. For example, items 5 and 6 dropped on item 1 are inserted
                    ' at 1 and then at 2.
                    TargetIndex = DropIndex + i

                End If
            End If

            'Create the new item.
            Dim NewItem As ListViewItem = CurrentItem.Clone()

            'insert the item
            Me.lstSlices.Items.Insert(TargetIndex, NewItem)

            'Remove the original
            Me.lstSlices.Items.Remove(CurrentItem)

        Next

    End Sub
    Private Sub lstSlices_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstSlices.DragEnter

        For j = 0 To e.Data.GetFormats.Length - 1
            ' Only a drag carrying the list's own selected-items collection, as started in
            ' ItemDrag, gets the Move effect; any other drag keeps its default effect and cannot
            ' be dropped here.
            If e.Data.GetFormats()(j).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub
    Private Sub lstSlices_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstSlices.ItemDrag
        ' The SelectedListViewItemCollection passed here is the data format that DragEnter checks
        ' for.
        lstSlices.DoDragDrop(lstSlices.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstSlices_Mouseclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSlices.MouseClick

        'find the sliceid (actually not good.. lol.. get it from the tag but whatever
        Try
            ' The slice id is the part of the Tag before '¬'. With nothing selected,
            ' SelectedItems(0) throws and the empty Catch leaves the active slice unchanged.
            Dim strData() As String = Split(lstSlices.SelectedItems(0).Tag, "¬")
            Form1.activeSlice = strData(0)
            updateProperties(Form1.activeSlice)
            Form1.PictureBox1.Invalidate()
        Catch x As Exception

        End Try

    End Sub

    Private Sub btnDeleteSlice_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSlice.Click
        Try
            Dim strData() As String = Split(lstSlices.SelectedItems(0).Tag, "¬")
            Form1.activeSlice = strData(0)
            Dim answer As Integer = MsgBox("Are you sure you want to delete the active slice '" + lstSlices.SelectedItems(0).Text + "' ?", MsgBoxStyle.YesNo, "WebSlicer - Delete Slice")
            If answer = vbYes Then
                lstSlices.SelectedItems(0).Remove()

                ' Form1's slice arrays are rebuilt from nothing out of the items still in the
                ' list, so the slice numbering follows the list order after the removal.
                Form1.SliceAreas = New Rectangle() {}
                Form1.SliceDetails = New String() {}
                Form1.sliceCount = 0
                ' Zero is the value the align handlers test to mean no active slice.
                Form1.activeSlice = 0

                For i = 0 To lstSlices.Items.Count() - 1

                    Dim tagParts() As String = Split(lstSlices.Items(i).Tag, "¬")
                    Dim sliceData As String = tagParts(1)

                    ' Items whose data part is blank are skipped and get no slot.
                    If Not (Trim(sliceData) = "") Then
                        Dim lineParts() As String = Split(sliceData, "#SliceParams#")

                        Form1.sliceCount += 1

                        ' sliceCount is incremented before the ReDim, so slots are filled from 1
                        ' upward and slot 0 stays unused.
                        ReDim Preserve Form1.SliceAreas(Form1.sliceCount)
                        ReDim Preserve Form1.SliceDetails(Form1.sliceCount)

                        Form1.SliceDetails(Form1.sliceCount) = lineParts(0)

                        Dim areaValues() As String = Split(lineParts(1), "|")

                        Form1.SliceAreas(Form1.sliceCount).X = areaValues(0)
                        Form1.SliceAreas(Form1.sliceCount).Y = areaValues(1)
                        ' Width and height are stored one less than the tag's values, so
                        ' '10|20|100|50' gives X 10, Y 20, Width 99 and Height 49.
                        Form1.SliceAreas(Form1.sliceCount).Width = areaValues(2) - 1
                        Form1.SliceAreas(Form1.sliceCount).Height = areaValues(3) - 1
                    End If
                Next
                Form1.PictureBox1.Invalidate()
                updateSliceList()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAlignLeft_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignLeft.Click
        If lstSlices.SelectedItems.Count < 2 Then
            MsgBox("You must select more than 1 slice", MsgBoxStyle.Exclamation, "Web Slicer")
        End If
        ' The active slice is the reference. The loop starts at 1, so it skips the first selected
        ' item and sets the left edge of each other selected slice, found through getSliceID on
        ' its text.
        Dim firstSlice As Integer = Form1.activeSlice
        If Not firstSlice = 0 Then
            For selected As Integer = 1 To lstSlices.SelectedItems.Count - 1
                Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).X = Form1.SliceAreas(firstSlice).X
            Next
            updateSliceList()
            Form1.PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub btnAlignRight_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignRight.Click
        If lstSlices.SelectedItems.Count < 2 Then
            MsgBox("You must select more than 1 slice", MsgBoxStyle.Exclamation, "Web Slicer")
            Exit Sub
        End If
        'right side
        Dim firstSlice As Integer = Form1.activeSlice
        ' This is the reference's right edge: X 10 with Width 90 gives 100, and a selected slice
        ' of Width 30 then gets X 70 so that its right edge meets it.
        Dim pos As Integer = Form1.SliceAreas(firstSlice).X + Form1.SliceAreas(firstSlice).Width
        If Not firstSlice = 0 Then
            For selected As Integer = 1 To lstSlices.SelectedItems.Count - 1
                Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).X = pos - Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).Width
            Next
            updateSliceList()
            Form1.PictureBox1.Invalidate()
        End If
    End Sub
    Private Sub btnAlignBottom_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignBottom.Click
        If lstSlices.SelectedItems.Count < 2 Then
            MsgBox("You must select more than 1 slice", MsgBoxStyle.Exclamation, "Web Slicer")
            Exit Sub
        End If
        Dim firstSlice As Integer = Form1.activeSlice
        ' This is the reference's bottom edge: Y 40 with Height 60 gives 100, and a selected slice
        ' of Height 25 then gets Y 75.
        Dim pos As Integer = Form1.SliceAreas(firstSlice).Y + Form1.SliceAreas(firstSlice).Height
        If Not firstSlice = 0 Then
            For selected As Integer = 1 To lstSlices.SelectedItems.Count - 1
                Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).Y = pos - Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).Height
            Next
            updateSliceList()
            Form1.PictureBox1.Invalidate()
        End If
    End Sub
    Private Sub btnAlignTop_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignTop.Click
        If lstSlices.SelectedItems.Count < 2 Then
            MsgBox("You must select more than 1 slice", MsgBoxStyle.Exclamation, "Web Slicer")
            Exit Sub
        End If
        Dim firstSlice As Integer = Form1.activeSlice
        ' Each other selected slice takes the reference's top edge, while its height is left as it
        ' is.
        Dim pos As Integer = Form1.SliceAreas(firstSlice).Y
        If Not firstSlice = 0 Then
            For selected As Integer = 1 To lstSlices.SelectedItems.Count - 1
                Form1.SliceAreas(getSliceID(lstSlices.SelectedItems(selected).Text)).Y = pos
            Next
            updateSliceList()
            Form1.PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub btnDivideSlice_Click(sender As System.Object, e As System.EventArgs) Handles btnDivideSlice.Click
        DivideSlice.Show()
    End Sub
End Class
