''' <summary>
''' The device list page of frmNearbyTransferListHome.
''' </summary>
Public Class frmNearbyTransferList
    Inherits Form
End Class
