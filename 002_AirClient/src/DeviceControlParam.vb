''' <summary>
''' What a USB device window needs to connect: the callbacks and the starting state.
''' </summary>
Public Class DeviceControlParam
    Public Property ConnectEnd As EventHandler
    Public Property ConnectStepSuccess As EventHandler
    Public Property USBConnectState As USBConnectState
End Class
