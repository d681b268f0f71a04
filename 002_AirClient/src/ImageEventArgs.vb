''' <summary>
''' Carries the file an image copy acts on; a handler may change its name.
''' </summary>
Public Class ImageEventArgs
    Inherits EventArgs

    Public Property File As ImageFile

    Public Class ImageFile
        Public Property Name As String
    End Class

End Class
