''' <summary>
''' The defaults a new slice gets and the drawing mode. The main window reads these controls after
''' the dialog closes, so closing it only hides it; saveSettings stores them when the program
''' closes.
''' </summary>
Public Class preferences

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub

    Private Sub preferences_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
