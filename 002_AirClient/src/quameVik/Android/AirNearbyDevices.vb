Namespace Global.quameVik.Android

    ''' <summary>
    ''' The devices near this computer, as the DeviceHost reports them. While Tick is not None the
    ''' list is read at that interval and OnNearbyDevicesChanged is raised when it changed (and on the
    ''' first read after Tick is set); events come on a pool thread.
    ''' </summary>
    Public Class AirNearbyDevices

        Private mTick As TickTime = TickTime.None
        Private mTimer As System.Threading.Timer
        Private mStrLastList As String = Nothing

        Public Event OnNearbyDevicesChanged As EventHandler(Of AirNearbyDevicesChangedEventArgs)
        Public Event OnNeighborMessageUnRead As EventHandler(Of AirUnreadMsgArgs)
        Public Event OnNeighborMessageInfoChanged As EventHandler(Of AirUnreadMsgArgs)
        Public Event OnNearbyDevicesErrorOccur As EventHandler(Of AirNearbyDevicesErrorEventArgs)

        Public Property Tick As TickTime
            Get
                Return Me.mTick
            End Get
            Set(value As TickTime)
                Me.mTick = value
                ' The first read comes one tick later, after the caller subscribed, and reports the current list.
                SyncLock Me
                    Me.mStrLastList = Nothing
                End SyncLock
                If Me.mTimer Is Nothing Then Me.mTimer = New System.Threading.Timer(Sub(o) Me.Scan(False))
                Dim intPeriod As Integer = If(value = TickTime.None, System.Threading.Timeout.Infinite, CInt(value))
                Me.mTimer.Change(intPeriod, intPeriod)
            End Set
        End Property

        ''' <summary>
        ''' Reads the nearby devices now and raises OnNearbyDevicesChanged even when nothing changed.
        ''' </summary>
        Public Sub Refresh()
            Me.Scan(True)
        End Sub

        Private Sub Scan(ByVal blnForce As Boolean)
            Dim lstDevices As List(Of AirDevice)
            Try
                Dim lstRecords As List(Of DeviceRecord) = Host.GetNearbyDevices()
                Dim strList As String = String.Join("|", lstRecords.Select(Function(r) r.Id & ":" & String.Join(",", r.Values)))
                SyncLock Me
                    If Not blnForce AndAlso String.Equals(strList, Me.mStrLastList) Then Return
                    Me.mStrLastList = strList
                End SyncLock
                lstDevices = lstRecords.Select(Function(r) New AirDevice(r)).ToList()
            Catch ex As Exception
                RaiseEvent OnNearbyDevicesErrorOccur(Me, New AirNearbyDevicesErrorEventArgs With {.ErrorMessage = ex.Message})
                Return
            End Try
            RaiseEvent OnNearbyDevicesChanged(Me, New AirNearbyDevicesChangedEventArgs With {.Devices = lstDevices})
        End Sub

    End Class

End Namespace
