Namespace Global.quameVik.Android

    ''' <summary>
    ''' The signed-in account and its devices, kept in step with the DeviceHost.
    ''' </summary>
    Public Class AirUser

        Private ReadOnly mDevices As New List(Of AirDevice)
        Private ReadOnly mNearbyDevices As New AirNearbyDevices()

        ''' <summary>
        ''' Raised after a device was bound, added, removed or changed (on any thread).
        ''' </summary>
        Public Event DevicesChanged As EventHandler

        Public Sub New()
            Me.LoadDevices()
            AddHandler Host.DevicesChanged, AddressOf Me.Host_DevicesChanged
        End Sub

        Public ReadOnly Property UserID As String
            Get
                Return Host.AccountId
            End Get
        End Property

        ''' <summary>
        ''' A copy of the account's devices.
        ''' </summary>
        Public ReadOnly Property Devices As List(Of AirDevice)
            Get
                SyncLock Me.mDevices
                    Return New List(Of AirDevice)(Me.mDevices)
                End SyncLock
            End Get
        End Property

        Public ReadOnly Property NearbyDevices As AirNearbyDevices
            Get
                Return Me.mNearbyDevices
            End Get
        End Property

        ''' <summary>
        ''' The store's banners.
        ''' </summary>
        Public ReadOnly Property StoreConfigs As List(Of AirStoreConfig)
            Get
                Return Host.GetBanners().Select(Function(b) New AirStoreConfig With {.type = "banner", .data = b}).ToList()
            End Get
        End Property

        ''' <summary>
        ''' Binds the device waiting for the QR token; Nothing when the service knows no such token.
        ''' </summary>
        Public Function BindDevice(ByVal strToken As String) As AirDevice
            Dim record As DeviceRecord = Host.BindDevice(strToken)
            If record Is Nothing Then Return Nothing
            Me.LoadDevices()
            RaiseEvent DevicesChanged(Me, EventArgs.Empty)
            Return Me.Devices.FirstOrDefault(Function(d) d.DeviceId = record.Id)
        End Function

        ''' <summary>
        ''' Reloads the devices, keeping the objects of devices still there; the current device
        ''' becomes the first one when it is gone or unset.
        ''' </summary>
        Private Sub LoadDevices()
            Dim lstUpdates As New List(Of KeyValuePair(Of AirDevice, DeviceRecord))
            SyncLock Me.mDevices
                Dim lstOld As List(Of AirDevice) = New List(Of AirDevice)(Me.mDevices)
                Me.mDevices.Clear()
                For Each record As DeviceRecord In Host.GetDevices().Where(Function(r) r("user") = Me.UserID)
                    Dim dev As AirDevice = lstOld.FirstOrDefault(Function(d) d.DeviceId = record.Id)
                    If dev Is Nothing Then
                        dev = New AirDevice(record)
                    Else
                        lstUpdates.Add(New KeyValuePair(Of AirDevice, DeviceRecord)(dev, record))
                    End If
                    Me.mDevices.Add(dev)
                Next
                If Not Me.mDevices.Contains(AirMore.CurDevice) Then AirMore.CurDevice = Me.mDevices.FirstOrDefault()
            End SyncLock
            ' Raised outside the lock, so a handler that waits for the UI thread cannot block BindDevice.
            For Each kv As KeyValuePair(Of AirDevice, DeviceRecord) In lstUpdates
                kv.Key.Update(kv.Value)
            Next
        End Sub

        Private Sub Host_DevicesChanged()
            Me.LoadDevices()
            RaiseEvent DevicesChanged(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
