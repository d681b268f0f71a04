Namespace Global.quameVik.Android

    ''' <summary>
    ''' Event data that names the device an event is about (Nothing when none).
    ''' </summary>
    Public Class AirEventArgs
        Inherits EventArgs

        Public Property Device As AirDevice

        Public Sub New()
        End Sub

        Public Sub New(ByVal dev As AirDevice)
            Me.Device = dev
        End Sub
    End Class

    Public Class AirEventArgs(Of T)
        Inherits AirEventArgs

        Public Property Value As T

        Public Sub New(ByVal value As T, Optional ByVal dev As AirDevice = Nothing)
            MyBase.New(dev)
            Me.Value = value
        End Sub
    End Class

    Public Class AirEventArgs(Of T1, T2)
        Inherits AirEventArgs
    End Class

    ''' <summary>
    ''' A path on a device: a file or a folder, with the scope a folder is taken in.
    ''' </summary>
    Public Class AirFileArgs
        Inherits EventArgs

        Public Property Path As String
        Public Property IsDirectory As Boolean
        Public Property PathType As Global.AirClient.SystemFilePathType
    End Class

    Public Class AirDeviceOnlineStatusArgs
        Inherits AirEventArgs

        Public Property OnlineStatus As Boolean

        Public Sub New(ByVal dev As AirDevice, ByVal blnOnline As Boolean)
            MyBase.New(dev)
            Me.OnlineStatus = blnOnline
        End Sub
    End Class

    Public Class AirUnreadMsgArgs
        Inherits EventArgs

        Public Property MsgType As AirUnreadMsgType
        Public Property Count As Integer
    End Class

    Public Class SettingsChangedEventArgs
        Inherits EventArgs

        Public Property Name As String
        Public Property Value As String
    End Class

    Public Class AirLogoutEventsArgs
        Inherits EventArgs
    End Class

    Public Class AirFriendInfo
        Public Property IsMyDevice As Boolean
        Public Property Device As AirDevice
    End Class

    Public Class AirFriendArgs
        Inherits EventArgs

        Public Property FriendInfo As AirFriendInfo
    End Class

    Public Class AirNearbyDevicesChangedEventArgs
        Inherits EventArgs

        Public Property Devices As List(Of AirDevice)
    End Class

    Public Class AirNearbyDevicesErrorEventArgs
        Inherits EventArgs

        Public Property ErrorMessage As String
    End Class

    Public Class UsbDeviceEventArgs
        Inherits EventArgs

        Public Property UsbDevice As UsbDevice
        ''' <summary>
        ''' 0: plugged in; 1: plugged out.
        ''' </summary>
        Public Property ActionState As Integer
    End Class

    Public Class UsbDriverEventArgs
        Inherits EventArgs
    End Class

    Public Class AndroidUsbEventArgs
        Inherits EventArgs

        Public Property UsbDevice As UsbDevice
    End Class

    Public Class AirClipboardArgs
        Inherits EventArgs
    End Class

    Public Class AirScreenshotArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Result of AirDeviceFile.DeleteFilesListCallBack: the files asked for, those that could not
    ''' be deleted, and the state the caller passed.
    ''' </summary>
    Public Class AirDeleteFilesInfo
        Public Property Files As List(Of AirFileArgs)
        Public Property FailedFiles As New List(Of AirFileArgs)
        Public Property State As Object
    End Class

End Namespace
