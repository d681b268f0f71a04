Imports quameVik.Android

''' <summary>
''' The USB device window that connects the device; its ConnectEnd callback names it as sender.
''' </summary>
Public Class frmDeviceConnect
    Inherits frmUSBDevice

    Public Sub New(ByVal airDevice As AirDevice)
        MyBase.New(airDevice)
    End Sub

    Public ReadOnly Property DeviceID As String
        Get
            Return If(Me.Device Is Nothing, "", Me.Device.DeviceId)
        End Get
    End Property

End Class
