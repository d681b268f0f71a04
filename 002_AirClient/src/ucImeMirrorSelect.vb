''' <summary>
''' Lets the user pick among input method, mirroring, screenshot and camera entries; clicking the
''' input-method button, picture or label sets SelectedType to AirIME and raises SelectedChanged for
''' the owner. When an application is given, the constructor subscribes to its DeviceChanged event
''' and Load subscribes to AIRDeviceOnlineStatusChanged, and Disposed removes both handlers. On
''' Load, each entry's picture and button get transparent backgrounds and are sent to the back,
''' button first, so the picture ends up lowest with the button just above it and the parent's
''' drawing shows through. A status change shows pnlExpired while the device is offline and hides it
''' once the device is online again. SelectedType only stores the value, so setting it directly
''' raises no event, and ShowBlockMessage always answers True.
''' </summary>
Public Class ucImeMirrorSelect

    Private _type As ImeMirrorSelectType

    Public Property SelectedType() As ImeMirrorSelectType
        Get
            Return _type
        End Get
        Set(v As ImeMirrorSelectType)
            _type = v
        End Set
    End Property

    Public CanSendData As Boolean

    Private _app As IApplication

    Private _argb As Color
    Private _sc As Color

    Public Event SelectedChanged As EventHandler

    Public Sub New(application As IApplication, dev As quameVik.Android.AirDevice)
        InitializeComponent()
        _app = application
        If _app IsNot Nothing Then
            AddHandler _app.DeviceChanged, AddressOf _app_DeviceChanged
        End If
    End Sub

    Private Sub ucImeMirrorSelect_Load() Handles MyBase.Load
        picIme.BackColor = Color.Transparent
        btnIme.SendToBack()
        picIme.SendToBack()
        btnIme.BackColor = Color.Transparent
        picMirror.BackColor = Color.Transparent
        btnMirror.SendToBack()
        picMirror.SendToBack()
        btnMirror.BackColor = Color.Transparent

        picScreenshot.BackColor = Color.Transparent
        btnScreenShot.SendToBack()
        picScreenshot.SendToBack()
        btnScreenShot.BackColor = Color.Transparent

        picCamera.BackColor = Color.Transparent
        btnCamera.SendToBack()
        picCamera.SendToBack()
        btnCamera.BackColor = Color.Transparent
        If _app IsNot Nothing Then
            AddHandler _app.AIRDeviceOnlineStatusChanged, AddressOf OnDeviceOnlineStatusChanged
        End If
    End Sub

    Private Sub _Init()
    End Sub

    Public Sub btnIme_Click(sender As Object, e As EventArgs) Handles btnIme.Click, picIme.Click, lblIme.Click
        SelectedType = ImeMirrorSelectType.AirIME
        RaiseEvent SelectedChanged(Me, New EventArgs)
    End Sub

    Private Sub ssss()
    End Sub

    Private Sub _LoadCustomColor()
    End Sub

    Private Sub ucImeMirrorSelect_MouseMove(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnAirMirror_MouseLeave(sender As Object, e As EventArgs) Handles btnScreenShot.MouseLeave, btnMirror.MouseLeave, btnIme.MouseLeave, btnCamera.MouseLeave
    End Sub

    Private Sub btnAirMirror_Click(sender As Object, e As EventArgs) Handles btnScreenShot.Click, btnMirror.Click, btnIme.Click, btnCamera.Click
    End Sub

    Private Sub _app_DeviceChanged(sender As Object, e As quameVik.Android.AirEventArgs)
        _LoadCustomColor()
    End Sub

    Private Sub _LoadOnlineStatus()
    End Sub

    Private Sub OnDeviceOnlineStatusChanged(sender As Object, e As quameVik.Android.AirDeviceOnlineStatusArgs)
        pnlExpired.Visible = Not e.OnlineStatus
    End Sub

    Public Function ShowBlockMessage() As Boolean
        Return True
    End Function

    'camera
    Private Sub btnOpenCamera_Click(sender As Object, e As EventArgs) Handles btnCamera.Click
    End Sub

    Private Sub btnOpenScreenshot_Click(sender As Object, e As EventArgs) Handles btnScreenShot.Click
    End Sub

#Region "nedialog"
    Private Sub ucImeMirrorSelect_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' The application outlives the card, so its handlers go with the card.
        If _app IsNot Nothing Then
            RemoveHandler _app.DeviceChanged, AddressOf _app_DeviceChanged
            RemoveHandler _app.AIRDeviceOnlineStatusChanged, AddressOf OnDeviceOnlineStatusChanged
        End If
    End Sub

#End Region
End Class
