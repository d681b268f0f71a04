Imports quameVik.Android

''' <summary>
''' Asks the user to turn on USB debugging on the plugged-in Android device.
''' </summary>
Public Class frmEnableAndroidUsbDebug
    Inherits Form

    Public Sub New(ByVal airDevice As AirDevice)
    End Sub

    ''' <summary>
    ''' The USB device that needs debugging turned on.
    ''' </summary>
    Public Property Dev As UsbDevice

End Class
