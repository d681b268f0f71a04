Imports quameVik.CoreClasses
Imports quameVik.Android
Imports quameVik.Components
Imports XProps

Public Class frmRemoteSupportHost
    Inherits frmAirBase

    Public Event OnShowDeviceInfo As EventHandler
    Public Event OnHideDeviceInfo As EventHandler

    Private Share As frmRemoteSupportHost.ShareInfo
    Private _ShareCodeForm As frmShareCode

    Private _Advertisement As ucAdvertisement
    Private _pnlSOSWebPage As frmSOSWebPage
    Private _ucVNCConnectDevice As ucVNCConnectDevice
    Private _frmBusinessSOSHome As frmBusinessSOSHome
    Private _Application As IApplication

    ''' <summary>
    ''' Shared across all instances and starts at 0. It is not reset when a form closes.
    ''' </summary>
    Private Shared _SeqID As Integer = 0
    Private m_disconnectAfterClosing As Boolean

    ''' <summary>
    ''' This is a public field, so callers can set it directly. It is False until set.
    ''' </summary>
    Public mCanAskDisconnect As Boolean

    Private _IsMouseDown As Boolean
    Private _IsDragging As Boolean
    Private _IsMaximized As Boolean
    Private _MouseDownLocation As Point

    ''' <summary>
    ''' Shared, so every instance of this form reads and writes the same dictionary. With the
    ''' default comparer, keys that differ only in case are stored as separate entries.
    ''' </summary>
    Private Shared _DictForms As New Dictionary(Of String, frmSOS)()



    Public Shared Function HasForm(strShareCode As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The app argument is stored as given, with no check for Nothing.
    ''' </summary>
    Public Sub New(app As IApplication)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._Application = app
        'Bind event
        AddHandler MouseWheel, AddressOf frmRemoteSupportHost_MouseWheel

    End Sub

    Private Sub InitData()
    End Sub

    Private Sub InitShareCodeForm()
    End Sub

    Private Sub ShowShareCodeForm()
    End Sub

    Private Sub InitVNCConnectDevice()
    End Sub

    Private Sub InitBusinessSOSHome()
    End Sub

    Private Sub BindApplicationEvent()
    End Sub

    Private Sub OnApplicationLogout(sender As Object, e As AirLogoutEventsArgs)
    End Sub

    Private Sub DoLogout()
    End Sub

    Private Sub OnAirConnected(sender As Object, e As AirEventArgs)
    End Sub

    Private Sub OnShareClosed(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnAirDisconnected(sender As Object, e As AirEventArgs)
    End Sub

    Private Sub ShowDeviceInfo()
    End Sub

    Private Sub HideDeviceInfo()
    End Sub

    Private Sub UpdateDeviceInfo()
    End Sub

#Region "Customize Control"

    Private Sub InitCustomizeControl()
    End Sub

#Region "Init Control"

    Protected Overrides Sub InitControls()
    End Sub

    Private Sub InitAdvertisement()
    End Sub

    Private Sub InitSOSWebPage()
    End Sub

    Private Sub ShowTeamViewer(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "Set Interface"

    Protected Overrides Sub SetInterface()
    End Sub


    Private Sub BindEvent(c As frmRemoteSupportHost.ShareInfo)
    End Sub

    Private Sub btnClose_PartialControlClick(sender As Object, e As EventArgs) Handles btnclose.Click
    End Sub

    Private Sub btnMini_PartialControlClick(sender As Object, e As EventArgs) Handles btnMini.Click
    End Sub

    Private Sub btnMax_PartialControlClick(sender As Object, e As EventArgs) Handles btnMax.Click
    End Sub

    Private Sub ExpandAllItem(sender As Object, e As EventArgs)

    End Sub

    Private Sub CollapseAllItem(sender As Object, e As EventArgs)

    End Sub

    Private Sub UpdateWindowState()
    End Sub

    Private Sub TreeviewDevices_MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub frmRemoteSupportHost_MouseWheel(sender As Object, e As MouseEventArgs)

    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub frmAndroidRemoteControlSOSHome_FormClosing(sender As Object, e As FormClosingEventArgs)

    End Sub

    Private Sub frmAndroidRemoteControlSOSHome_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

#End Region

#End Region
End Class
