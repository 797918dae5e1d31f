''' <summary>
''' Holds the unscaled image that every crop, zoom and export reads. Help > Debug Window shows it;
''' closing it only hides it, so the image is kept.
''' </summary>
Public Class winImage

    Private Sub winImage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
