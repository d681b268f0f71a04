''' <summary>
''' Mouse hook of the mirror tip windows; the tips keep one while they show.
''' </summary>
Public Class AirMouseHook
End Class
