''' <summary>
''' Holds the current cropped slice, with winImage's picture box and closing behaviour.
''' </summary>
Public Class winSlice
    Inherits winImage

    Public Sub New()
        Me.Text = "Slice"
    End Sub

End Class
