''' <summary>
''' The connect-a-device page of frmRemoteSupportHost.
''' </summary>
Public Class ucVNCConnectDevice
    Inherits UserControl
End Class
