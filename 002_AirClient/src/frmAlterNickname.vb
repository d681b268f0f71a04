''' <summary>
''' The rename window for a nearby device, kept by frmNearbyDeviceListview.
''' </summary>
Public Class frmAlterNickname
    Inherits Form
End Class
