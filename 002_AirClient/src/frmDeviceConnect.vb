''' <summary>
''' The USB device window that connects the device; its ConnectEnd callback names it as sender.
''' It shows frmUSBConnecting while the phone has not yet allowed this computer, and
''' frmUSBConnectFailGuide when that wait was cancelled or USB debugging is off; once connected it
''' hides. It connects again when the connection state is refreshed and on Retry.
''' </summary>
Public Class frmDeviceConnect
    Inherits frmUSBDevice

    Private WithEvents mConnecting As frmUSBConnecting
    Private WithEvents mFailGuide As frmUSBConnectFailGuide

    Public Sub New(ByVal airDevice As AirDevice)
        MyBase.New(airDevice)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
    End Sub

    Public ReadOnly Property DeviceID As String
        Get
            Return If(Me.Device Is Nothing, "", Me.Device.DeviceId)
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Me.Text = Me.Device.Name
        Me.mConnecting = New frmUSBConnecting(Me.Device) With {.Visible = False}
        Me.mFailGuide = New frmUSBConnectFailGuide(Me.Device) With {.Visible = False}
        ' The larger view, as scaled to the font, sets the window's size.
        Me.ClientSize = Me.mFailGuide.Size
        Me.mConnecting.Dock = DockStyle.Fill
        Me.mFailGuide.Dock = DockStyle.Fill
        Me.mConnecting.btnRetryConnect.Visible = True
        Me.Controls.AddRange(New Control() {Me.mConnecting, Me.mFailGuide})
        AddHandler frmBusinessUSBDeviceControl.OnRefreshConnectState, AddressOf Me.OnRefreshConnectState
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Me.Connect(True)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        RemoveHandler frmBusinessUSBDeviceControl.OnRefreshConnectState, AddressOf Me.OnRefreshConnectState
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Takes the state the device allows: connected with access and USB debugging on; failed with
    ''' USB debugging off; without access it waits for the phone, or stays failed once the wait was
    ''' cancelled. A new state (or any, when forced) is shown and reported to ConnectStepSuccess,
    ''' the connected state also to ConnectEnd.
    ''' </summary>
    Private Sub Connect(ByVal blnForce As Boolean)
        Dim state As USBConnectState = USBConnectState.StartedStatus
        If Not Me.Device.IsUsbDebugEnabled Then
            state = USBConnectState.NeedEnableUSBDebug
        ElseIf Not Me.Device.CanAccess Then
            state = If(Me.ConnectState = USBConnectState.Unauthorized, USBConnectState.Unauthorized, USBConnectState.Connecting)
        End If
        If state = Me.ConnectState AndAlso Not blnForce Then Return

        Me.mParam.USBConnectState = state
        Me.mConnecting.Visible = (state = USBConnectState.Connecting)
        Me.mFailGuide.Visible = (state = USBConnectState.NeedEnableUSBDebug OrElse state = USBConnectState.Unauthorized)
        Me.Visible = (state <> USBConnectState.StartedStatus)
        If Me.mParam.ConnectStepSuccess IsNot Nothing Then Me.mParam.ConnectStepSuccess.Invoke(Me, EventArgs.Empty)
        If state = USBConnectState.StartedStatus AndAlso Me.mParam.ConnectEnd IsNot Nothing Then Me.mParam.ConnectEnd.Invoke(Me, EventArgs.Empty)
    End Sub

    Private Sub OnRefreshConnectState(ByVal sender As Object, ByVal e As EventArgs)
        If Me.IsHandleCreated Then Me.Connect(False)
    End Sub

    ''' <summary>
    ''' The connecting view's button (Cancel) stops waiting for the phone.
    ''' </summary>
    Private Sub mConnecting_RetryConnect(ByVal sender As Object, ByVal e As EventArgs) Handles mConnecting.RetryConnect
        Me.mParam.USBConnectState = USBConnectState.Unauthorized
        Me.Connect(True)
    End Sub

    Private Sub mFailGuide_RetryConnect(ByVal sender As Object, ByVal e As EventArgs) Handles mFailGuide.RetryConnect
        Me.mParam.USBConnectState = USBConnectState.Connecting
        Me.Connect(True)
    End Sub

    Private Sub mFailGuide_OpenUSBDebug(ByVal sender As Object, ByVal e As EventArgs) Handles mFailGuide.OpenUSBDebug
        frmUSBDebugGuide.ShowGuide()
    End Sub

End Class
