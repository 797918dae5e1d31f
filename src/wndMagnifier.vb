''' <summary>
''' Declares the wndMagnifier class; this declaration adds no members or behavior.
''' </summary>
Public Class wndMagnifier

End Class
