''' <summary>
''' The slice preview: slicePreview(True) loads the encoded slice into PictureBox1, sizes the
''' window to the slice and shows it.
''' </summary>
Public Class WinPreview
    Inherits winImage

    Public Sub New()
        Me.Text = "Preview"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    End Sub

End Class
