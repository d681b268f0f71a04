Namespace Global.quameVik.Android

    ''' <summary>
    ''' The client's connection to the service (the DeviceHost). Its events come on the host's
    ''' polling thread, so handlers that touch controls must marshal to the UI thread.
    ''' </summary>
    Public Class AirSocket

        Private mUser As AirUser

        Public Event UnreadMsgReceived As EventHandler(Of AirUnreadMsgArgs)
        Public Event OnSettingsChanged As EventHandler(Of SettingsChangedEventArgs)

        ''' <summary>
        ''' The signed-in account; Nothing before Connect.
        ''' </summary>
        Public ReadOnly Property User As AirUser
            Get
                Return Me.mUser
            End Get
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return Me.mUser IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Connects to the service, loads the account and starts following its pushes.
        ''' </summary>
        Public Sub Connect()
            If Me.IsConnected Then Return
            AddHandler Host.UnreadMessages, AddressOf Me.Host_UnreadMessages
            AddHandler Host.SettingChanged, AddressOf Me.Host_SettingChanged
            Me.mUser = New AirUser()
            Host.Start()
        End Sub

        ''' <summary>
        ''' Stops following the service's pushes.
        ''' </summary>
        Public Sub Close()
            If Not Me.IsConnected Then Return
            RemoveHandler Host.UnreadMessages, AddressOf Me.Host_UnreadMessages
            RemoveHandler Host.SettingChanged, AddressOf Me.Host_SettingChanged
            Host.Stop()
            Me.mUser = Nothing
        End Sub

        Private Sub Host_UnreadMessages(ByVal strType As String, ByVal intCount As Integer)
            Dim msgType As AirUnreadMsgType = AirUnreadMsgType.Message
            [Enum].TryParse(strType, True, msgType)
            RaiseEvent UnreadMsgReceived(Me, New AirUnreadMsgArgs With {.MsgType = msgType, .Count = intCount})
        End Sub

        Private Sub Host_SettingChanged(ByVal strName As String, ByVal strValue As String)
            RaiseEvent OnSettingsChanged(Me, New SettingsChangedEventArgs With {.Name = strName, .Value = strValue})
        End Sub

    End Class

End Namespace
