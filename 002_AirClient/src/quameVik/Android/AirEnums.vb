Namespace Global.quameVik.Android

    ''' <summary>
    ''' Values are fixed explicitly so they stay stable when handled as integers.
    ''' AirDevice.PlatformType yields iOS only when the record's platform is "ios" in any case, and
    ''' Android for anything else.
    ''' </summary>
    Public Enum AirPlatformType As Integer
        Android = 0
        iOS = 1
    End Enum

    Public Enum AirUnreadMsgType As Integer
        Message = 0
        Notification = 1
        Service = 2
    End Enum

    Public Enum AirDeviceStatus As Integer
        Normal = 0
        Connecting = 1
        Connected = 2
    End Enum

    Public Enum AirDeviceOnlineStatus As Integer
        Offline = 0
        Online = 1
    End Enum

    Public Enum AirDeviceType As Integer
        Android = 0
        iOS = 1
    End Enum

    Public Enum AirTransferFrom As Integer
        Account = 0
        Nearby = 1
    End Enum

    Public Enum AirMirrorMode As Integer
        Control = 0
        View = 1
    End Enum

    ''' <summary>
    ''' Each key has an explicit value from 0 to 8, so inserting a member must not shift the numbers
    ''' of existing ones.
    ''' </summary>
    Public Enum AirModelKey As Integer
        Home = 0
        Devices = 1
        FileTransfer = 2
        RemoteControl = 3
        RemoteSupport = 4
        Nearby = 5
        AddDevice = 6
        DeleteFiles = 7
        USBTool = 8
    End Enum

    ''' <summary>
    ''' Polling interval of AirNearbyDevices, in milliseconds; None stops polling.
    ''' </summary>
    Public Enum TickTime As Integer
        ''' <summary>
        ''' Used as a millisecond interval, Second gives one poll every 1000 ms.
        ''' </summary>
        None = 0
        Second = 1000
    End Enum

    Public Enum CheckFunc As Integer
        Avantor = 0
    End Enum

End Namespace
