''' <summary>
''' The window of one USB device, kept by frmBusinessUSBDeviceControl per device ID.
''' </summary>
Public Class frmUSBDevice
    Inherits Form

    Protected mParam As DeviceControlParam

    Public Sub New(ByVal airDevice As AirDevice)
        Me.AirDevice = airDevice
    End Sub

    ''' <summary>
    ''' The account device this USB device is managed for.
    ''' </summary>
    Public ReadOnly Property AirDevice As AirDevice

    Public Property Device As UsbDevice

    ''' <summary>
    ''' The connection state the last connect step reached.
    ''' </summary>
    Public ReadOnly Property ConnectState As USBConnectState
        Get
            Return If(Me.mParam Is Nothing, USBConnectState.None, Me.mParam.USBConnectState)
        End Get
    End Property

    ''' <summary>
    ''' Takes the callbacks and starting state for the connection.
    ''' </summary>
    Public Sub initDevice(ByVal param As DeviceControlParam)
        Me.mParam = param
    End Sub

End Class
