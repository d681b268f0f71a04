Namespace Global.quameVik.Android

    ''' <summary>
    ''' A phone plugged in by USB, as the DeviceHost reports it.
    ''' </summary>
    Public Class UsbDevice

        ''' <summary>
        ''' The host's latest record of the device; USBDeviceHandle replaces it when the state changes.
        ''' </summary>
        Friend mRecord As DeviceRecord

        Public Sub New(ByVal record As DeviceRecord)
            Me.mRecord = record
        End Sub

        Public ReadOnly Property DeviceId As String
            Get
                Return Me.mRecord.Id
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(Me.mRecord("name") <> "", Me.mRecord("name"), Me.DeviceId)
            End Get
        End Property

        Public ReadOnly Property IDSerial As String
            Get
                Return Me.mRecord("serial")
            End Get
        End Property

        Public ReadOnly Property IDVendor As String
            Get
                Return Me.mRecord("vendor")
            End Get
        End Property

        Public ReadOnly Property IDProduct As String
            Get
                Return Me.mRecord("product")
            End Get
        End Property

        ''' <summary>
        ''' False when the phone refused access to this computer.
        ''' </summary>
        Public ReadOnly Property CanAccess As Boolean
            Get
                Return Me.mRecord("access").ToLowerInvariant() <> "false"
            End Get
        End Property

        Public ReadOnly Property IsUsbDebugEnabled As Boolean
            Get
                Return Me.mRecord("debug").ToLowerInvariant() <> "false"
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.Name
        End Function

    End Class

    ''' <summary>
    ''' USB notifications for the whole client, raised on the DeviceHost's polling thread: a device
    ''' plugged in or out, its state changed, or it needs USB debugging turned on. A plugged-in
    ''' device keeps one UsbDevice, whose state follows the host until it is unplugged.
    ''' </summary>
    Public Class USBDeviceHandle

        Private Shared ReadOnly mDictDevices As New Dictionary(Of String, UsbDevice)

        Public Shared Event UsbDeviceChanged As EventHandler(Of UsbDeviceEventArgs)
        Public Shared Event UsbDriverEvent As EventHandler(Of UsbDriverEventArgs)
        Public Shared Event UsbStateChanged As EventHandler(Of UsbDeviceEventArgs)
        Public Shared Event OnAndroidNeedEnableUsbDebug As EventHandler(Of AndroidUsbEventArgs)

        Shared Sub New()
            AddHandler Host.UsbChanged, AddressOf Host_UsbChanged
            AddHandler Host.UsbStateChanged, AddressOf Host_UsbStateChanged
            Host.Start()
        End Sub

        Private Shared Function GetDevice(ByVal record As DeviceRecord) As UsbDevice
            Dim dev As UsbDevice = Nothing
            If mDictDevices.TryGetValue(record.Id, dev) Then
                dev.mRecord = record
            Else
                dev = New UsbDevice(record)
                mDictDevices(record.Id) = dev
            End If
            Return dev
        End Function

        ''' <summary>
        ''' The devices plugged in now, as the host lists them.
        ''' </summary>
        Public Shared Function GetDevices() As List(Of UsbDevice)
            Return Host.GetUsbDevices().Select(AddressOf GetDevice).ToList()
        End Function

        Private Shared Sub Host_UsbChanged(ByVal record As DeviceRecord, ByVal blnPlugged As Boolean)
            Dim dev As UsbDevice = GetDevice(record)
            If Not blnPlugged Then mDictDevices.Remove(record.Id)
            RaiseEvent UsbDeviceChanged(Nothing, New UsbDeviceEventArgs With {.UsbDevice = dev, .ActionState = If(blnPlugged, 0, 1)})
            If blnPlugged AndAlso Not dev.IsUsbDebugEnabled Then RaiseEvent OnAndroidNeedEnableUsbDebug(Nothing, New AndroidUsbEventArgs With {.UsbDevice = dev})
        End Sub

        Private Shared Sub Host_UsbStateChanged(ByVal record As DeviceRecord)
            Dim dev As UsbDevice = GetDevice(record)
            RaiseEvent UsbStateChanged(Nothing, New UsbDeviceEventArgs With {.UsbDevice = dev})
            If Not dev.IsUsbDebugEnabled Then RaiseEvent OnAndroidNeedEnableUsbDebug(Nothing, New AndroidUsbEventArgs With {.UsbDevice = dev})
        End Sub

    End Class

End Namespace
