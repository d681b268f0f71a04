''' <summary>
''' Shown by frmNearbyDeviceListview when no nearby device is found.
''' </summary>
Public Class frmNoNearby
    Inherits Form
End Class
