''' <summary>
''' Shared helpers of the screens.
''' </summary>
Public NotInheritable Class Common

    Public Shared Sub CopyImageToClipboard(ByVal img As Image)
        If img IsNot Nothing Then Clipboard.SetImage(img)
    End Sub

    ''' <summary>
    ''' Settings kept for the running program.
    ''' </summary>
    Public NotInheritable Class AppSettings
        ''' <summary>
        ''' The last area chosen for a screenshot.
        ''' </summary>
        Public Shared Property ScreenshotRectangle As Rectangle
    End Class

End Class
