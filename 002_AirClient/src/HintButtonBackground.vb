''' <summary>
''' The two background images of a hint button: as drawn, and under the mouse.
''' </summary>
Public Class HintButtonBackground
    Public Property [Default] As Image
    Public Property Hover As Image
End Class
