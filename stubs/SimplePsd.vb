' Stand-in for SimplePsd, an outside Photoshop file reader that no registry serves. It reads the
' merged (composite) image of a .psd file: 8 bits per channel, RGB or grayscale, raw or RLE
' (PackBits) compressed.
Imports System.IO

Namespace Global.SimplePsd

    Public Class CPSD

        Private bitmap As Bitmap

        ''' <summary>
        ''' Returns 0 when the file was read; 1 when it is not a Photoshop file, 2 for an unsupported
        ''' bit depth, 3 for an unsupported colour mode, 4 for an unsupported compression.
        ''' </summary>
        Public Function Load(ByVal fileName As String) As Integer
            Using r As New BinaryReader(File.OpenRead(fileName))
                If r.BaseStream.Length < 26 OrElse New String(r.ReadChars(4)) <> "8BPS" OrElse ReadU16(r) <> 1 Then Return 1
                r.ReadBytes(6)
                Dim channels As Integer = ReadU16(r)
                Dim height As Integer = ReadU32(r)
                Dim width As Integer = ReadU32(r)
                If ReadU16(r) <> 8 Then Return 2
                Dim mode As Integer = ReadU16(r)
                If mode <> 1 AndAlso mode <> 3 Then Return 3
                ' Colour mode data, image resources and layer data are skipped.
                For section As Integer = 1 To 3
                    r.BaseStream.Seek(ReadU32(r), SeekOrigin.Current)
                Next
                Dim compression As Integer = ReadU16(r)
                If compression > 1 Then Return 4

                Dim planes(channels - 1)() As Byte
                If compression = 0 Then
                    For c As Integer = 0 To channels - 1
                        planes(c) = r.ReadBytes(width * height)
                    Next
                Else
                    ' One byte count a row for every channel comes first, then the packed rows.
                    Dim counts(channels * height - 1) As Integer
                    For i As Integer = 0 To counts.Length - 1
                        counts(i) = ReadU16(r)
                    Next
                    For c As Integer = 0 To channels - 1
                        planes(c) = New Byte(width * height - 1) {}
                        For y As Integer = 0 To height - 1
                            UnpackBits(r.ReadBytes(counts(c * height + y)), planes(c), y * width, width)
                        Next
                    Next
                End If

                ' Grayscale reads its one channel as red, green and blue.
                Dim g As Integer = If(mode = 1, 0, 1)
                Dim b As Integer = If(mode = 1, 0, 2)
                Dim pixels(width * height - 1) As Integer
                For i As Integer = 0 To pixels.Length - 1
                    pixels(i) = Color.FromArgb(planes(0)(i), planes(g)(i), planes(b)(i)).ToArgb()
                Next
                bitmap = New Bitmap(width, height, Imaging.PixelFormat.Format32bppArgb)
                Dim data As Imaging.BitmapData = bitmap.LockBits(New Rectangle(0, 0, width, height), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
                For y As Integer = 0 To height - 1
                    Runtime.InteropServices.Marshal.Copy(pixels, y * width, data.Scan0 + y * data.Stride, width)
                Next
                bitmap.UnlockBits(data)
            End Using
            Return 0
        End Function

        Public Function GetHBitmap() As IntPtr
            Return bitmap.GetHbitmap()
        End Function

        ''' <summary>
        ''' PackBits: a header byte n of 0 to 127 copies the next n + 1 bytes; -1 to -127 repeats the
        ''' next byte 1 - n times; -128 is skipped.
        ''' </summary>
        Private Shared Sub UnpackBits(ByVal packed() As Byte, ByVal target() As Byte, ByVal start As Integer, ByVal length As Integer)
            Dim i As Integer = 0
            Dim o As Integer = start
            Dim last As Integer = start + length
            While i < packed.Length AndAlso o < last
                Dim n As Integer = packed(i)
                If n > 127 Then n -= 256
                i += 1
                If n >= 0 Then
                    Dim count As Integer = Math.Min(n + 1, last - o)
                    Array.Copy(packed, i, target, o, count)
                    i += n + 1
                    o += count
                ElseIf n > -128 Then
                    For k As Integer = 1 To Math.Min(1 - n, last - o)
                        target(o) = packed(i)
                        o += 1
                    Next
                    i += 1
                End If
            End While
        End Sub

        Private Shared Function ReadU16(ByVal r As BinaryReader) As Integer
            Dim b() As Byte = r.ReadBytes(2)
            Return CInt(b(0)) << 8 Or b(1)
        End Function

        Private Shared Function ReadU32(ByVal r As BinaryReader) As Integer
            Dim b() As Byte = r.ReadBytes(4)
            Return CInt(b(0)) << 24 Or CInt(b(1)) << 16 Or CInt(b(2)) << 8 Or b(3)
        End Function

    End Class

End Namespace
