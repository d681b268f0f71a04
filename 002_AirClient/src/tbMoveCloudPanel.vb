''' <summary>
''' Double-buffered panel that the moving-cloud animation draws on.
''' </summary>
Public Class tbMoveCloudPanel
    Inherits Panel

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub
End Class
