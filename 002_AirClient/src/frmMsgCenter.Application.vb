Partial Public Class frmMsgCenter

#Region "IApplication"
    Public Event DeviceChanged As EventHandler(Of AirEventArgs) Implements IApplication.DeviceChanged
    Public Event OnDeviceDisconnected As EventHandler(Of AirEventArgs) Implements IApplication.OnDeviceDisconnected
    Public Event AIRDeviceOnlineStatusChanged As EventHandler(Of AirDeviceOnlineStatusArgs) Implements IApplication.AIRDeviceOnlineStatusChanged

    Private ReadOnly mAlert As New App.AppAlert()
    Private ReadOnly mUtilities As New App.AppUtilities()

    Public ReadOnly Property Alert As App.AppAlert Implements IApplication.Alert
        Get
            Return Me.mAlert
        End Get
    End Property

    Public ReadOnly Property Utilities As App.AppUtilities Implements IApplication.Utilities
        Get
            Return Me.mUtilities
        End Get
    End Property
#End Region

    ''' <summary>
    ''' True while the web page's text box has the focus.
    ''' </summary>
    Private m_blnIsWebTextBoxFocused As Boolean

    ''' <summary>
    ''' Picture of the user centre until the user's own is loaded.
    ''' </summary>
    Private ReadOnly imgDefaultPic As Image = My.Resources.nullImge

    ''' <summary>
    ''' Redraws the module page the container shows.
    ''' </summary>
    Private Sub DoBrowserRefresh()
        Me.pnlContainer.Refresh()
    End Sub

End Class
