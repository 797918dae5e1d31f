' Stand-in for ImageManipulation.OctreeQuantizer, an outside colour quantizer that no registry
' serves. It reduces an image to at most maxColors colours with an octree and returns an 8 bits
' per pixel indexed bitmap.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Global.ImageManipulation

    Public Class OctreeQuantizer

        Private Class Node
            Public Children(7) As Node
            Public IsLeaf As Boolean
            Public Count As Integer
            Public Red, Green, Blue As Long
        End Class

        Private ReadOnly maxColors As Integer
        Private ReadOnly maxColorBits As Integer
        Private root As Node
        Private leafCount As Integer
        ' The nodes above the leaf level, by level, each of which can be merged into one colour.
        Private reducible() As List(Of Node)

        ''' <summary>
        ''' Out-of-range arguments are clamped here, maxColors to 1 to 255 and maxColorBits to 1 to
        ''' 8, unlike the ImageManipulation library, whose constructor throws
        ''' ArgumentOutOfRangeException for more than 255 colours or for colour bits outside 1 to 8.
        ''' </summary>
        Public Sub New(ByVal maxColors As Integer, ByVal maxColorBits As Integer)
            Me.maxColors = Math.Max(1, Math.Min(255, maxColors))
            Me.maxColorBits = Math.Max(1, Math.Min(8, maxColorBits))
        End Sub

        Public Function Quantize(ByVal image As Image) As Bitmap
            Dim w As Integer = image.Width
            Dim h As Integer = image.Height
            Dim source As New Bitmap(w, h, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(source)
                g.DrawImage(image, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel)
            End Using
            Dim pixels(w * h - 1) As Integer
            Dim data As BitmapData = source.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            For y As Integer = 0 To h - 1
                Marshal.Copy(data.Scan0 + y * data.Stride, pixels, y * w, w)
            Next
            source.UnlockBits(data)

            root = New Node
            leafCount = 0
            ReDim reducible(maxColorBits - 1)
            For l As Integer = 0 To maxColorBits - 1
                reducible(l) = New List(Of Node)
            Next
            reducible(0).Add(root)
            For Each p As Integer In pixels
                ' Alpha is ignored here: every pixel is counted, transparent or not, and every
                ' palette colour comes out opaque. The library instead sends fully transparent
                ' pixels to an extra transparent palette entry after the maxColors colours.
                AddColour(Color.FromArgb(p))
                While leafCount > maxColors
                    Reduce()
                End While
            Next

            Dim palette As New List(Of Color)
            CollectPalette(root, palette)

            Dim result As New Bitmap(w, h, PixelFormat.Format8bppIndexed)
            Dim entries As ColorPalette = result.Palette
            For i As Integer = 0 To entries.Entries.Length - 1
                entries.Entries(i) = If(i < palette.Count, palette(i), palette(0))
            Next
            result.Palette = entries

            ' Each pixel takes the nearest palette colour; a colour met before reuses its answer.
            Dim nearest As New Dictionary(Of Integer, Byte)
            Dim indexes(w * h - 1) As Byte
            For i As Integer = 0 To pixels.Length - 1
                Dim index As Byte
                If Not nearest.TryGetValue(pixels(i), index) Then
                    index = NearestIndex(Color.FromArgb(pixels(i)), palette)
                    nearest(pixels(i)) = index
                End If
                indexes(i) = index
            Next
            data = result.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed)
            For y As Integer = 0 To h - 1
                Marshal.Copy(indexes, y * w, data.Scan0 + y * data.Stride, w)
            Next
            result.UnlockBits(data)
            Return result
        End Function

        Private Sub AddColour(ByVal c As Color)
            Dim node As Node = root
            For level As Integer = 0 To maxColorBits
                If node.IsLeaf OrElse level = maxColorBits Then
                    If Not node.IsLeaf Then
                        node.IsLeaf = True
                        leafCount += 1
                    End If
                    node.Count += 1
                    node.Red += c.R
                    node.Green += c.G
                    node.Blue += c.B
                    Return
                End If
                Dim shift As Integer = 7 - level
                Dim child As Integer = ((CInt(c.R) >> shift) And 1) << 2 Or ((CInt(c.G) >> shift) And 1) << 1 Or ((CInt(c.B) >> shift) And 1)
                If node.Children(child) Is Nothing Then
                    node.Children(child) = New Node
                    If level + 1 < maxColorBits Then reducible(level + 1).Add(node.Children(child))
                End If
                node = node.Children(child)
            Next
        End Sub

        ''' <summary>
        ''' Merges the children of the deepest reducible node into that node, which becomes a leaf.
        ''' </summary>
        Private Sub Reduce()
            Dim level As Integer = maxColorBits - 1
            While reducible(level).Count = 0
                level -= 1
            End While
            Dim list As List(Of Node) = reducible(level)
            Dim node As Node = list(list.Count - 1)
            list.RemoveAt(list.Count - 1)
            Dim merged As Integer = 0
            For i As Integer = 0 To 7
                Dim child As Node = node.Children(i)
                If child Is Nothing Then Continue For
                node.Count += child.Count
                node.Red += child.Red
                node.Green += child.Green
                node.Blue += child.Blue
                merged += 1
                node.Children(i) = Nothing
            Next
            node.IsLeaf = True
            leafCount += 1 - merged
        End Sub

        Private Shared Sub CollectPalette(ByVal node As Node, ByVal palette As List(Of Color))
            If node.IsLeaf Then
                palette.Add(Color.FromArgb(CInt(node.Red \ node.Count), CInt(node.Green \ node.Count), CInt(node.Blue \ node.Count)))
                Return
            End If
            For Each child As Node In node.Children
                If child IsNot Nothing Then CollectPalette(child, palette)
            Next
        End Sub

        Private Shared Function NearestIndex(ByVal c As Color, ByVal palette As List(Of Color)) As Byte
            Dim best As Integer = 0
            Dim bestDistance As Integer = Integer.MaxValue
            For i As Integer = 0 To palette.Count - 1
                Dim dr As Integer = CInt(c.R) - palette(i).R
                Dim dg As Integer = CInt(c.G) - palette(i).G
                Dim db As Integer = CInt(c.B) - palette(i).B
                Dim d As Integer = dr * dr + dg * dg + db * db
                If d < bestDistance Then
                    best = i
                    bestDistance = d
                End If
            Next
            Return CByte(best)
        End Function

    End Class

End Namespace
