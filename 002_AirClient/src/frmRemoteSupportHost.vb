' Hosts the remote-support panel. InitControls first docks a share-code child form at the top of
' pnlMain, then adds an advertisement banner beneath it, then loads the current device's support
' code into that child. Saving from the child opens a support window for the entered code, with
' this form as owner. "How to use" opens a help page window. Closing this host closes the support
' windows through frmSOS.CloseAll.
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
    Private _frmSOSWebPage As frmSOSWebPage
    Private _ucVNCConnectDevice As ucVNCConnectDevice
    Private _frmBusinessSOSHome As frmBusinessSOSHome
    Private _Application As IApplication

    Private Shared _SeqID As Integer = 0
    Private m_disconnectAfterClosing As Boolean

    Public mCanAskDisconnect As Boolean

    Private _IsMouseDown As Boolean
    Private _IsDragging As Boolean
    Private _IsMaximized As Boolean
    Private _MouseDownLocation As Point

    Private Shared _DictForms As New Dictionary(Of String, frmSOS)()



    Public Shared Function HasForm(strShareCode As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The application reference is kept for InitAdvertisement, which shows banners only when it is
    ''' a frmMsgCenter. MouseWheel is wired here because the handler has no Handles clause.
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
        ' The code field starts with the current device's support code from the service.
        If AirMore.CurDevice Is Nothing Then Return
        ' GetSOSCode runs before SOSCode is read. With no current device, the text box keeps its
        ' designer text.
        AirMore.CurDevice.GetSOSCode()
        Me._ShareCodeForm.txtCode.Text = AirMore.CurDevice.SOSCode
    End Sub

    Private Sub InitShareCodeForm()
        ' TopLevel must be False before a Form can be added to a panel's Controls; WinForms
        ' rejects a top-level form as a child control.
        Me._ShareCodeForm = New frmShareCode() With {.TopLevel = False, .Dock = DockStyle.Top}
        ' The lambdas capture Me. Each save passes the child's current ShareCode and this form as
        ' the owner of the support window.
        AddHandler Me._ShareCodeForm.Save, Sub(c, e) frmSOS.ShowMe(Me._ShareCodeForm.ShareCode, Me)
        AddHandler Me._ShareCodeForm.HowToUse, Sub(c, e) Me.InitSOSWebPage()
        Me.pnlMain.Controls.Add(Me._ShareCodeForm)
        Me.ShowShareCodeForm()
    End Sub

    Private Sub ShowShareCodeForm()
        Me._ShareCodeForm.Show()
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
        ' InitShareCodeForm must come before InitData, which writes into _ShareCodeForm.txtCode
        ' and would throw on a Nothing reference otherwise.
        Me.InitShareCodeForm()
        Me.InitAdvertisement()
        Me.InitData()
    End Sub

    Private Sub InitAdvertisement()
        ' The banners come from the signed-in account of the main window.
        Dim center As frmMsgCenter = TryCast(Me._Application, frmMsgCenter)
        ' When the application is not a frmMsgCenter, no banner is created and _Advertisement
        ' stays Nothing.
        If center Is Nothing Then Return
        Me._Advertisement = New ucAdvertisement(center.User.StoreConfigs) With {.Dock = DockStyle.Fill}
        Me.pnlMain.Controls.Add(Me._Advertisement)
        ' Docking is laid out from back to front in z-order. Bringing the Fill banner to the front
        ' lets it take only the space left below the Top-docked share-code form.
        Me._Advertisement.BringToFront()
    End Sub

    Private Sub InitSOSWebPage()
        Me._frmSOSWebPage = New frmSOSWebPage("www.product.example")
        ' Show(Me) makes the page an owned window, so it closes when this host closes.
        Me._frmSOSWebPage.Show(Me)
    End Sub

    Private Sub ShowTeamViewer(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "Set Interface"

    Protected Overrides Sub SetInterface()
    End Sub


    Private Sub BindEvent(shareInfo As frmRemoteSupportHost.ShareInfo)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnMini_Click(sender As Object, e As EventArgs) Handles btnMini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMax_Click(sender As Object, e As EventArgs) Handles btnMax.Click
        ' Any state other than Maximized, Minimized included, becomes Maximized; Maximized returns
        ' to Normal.
        Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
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
    ''' Closing the host closes the support windows it opened.
    ''' </summary>
    Private Sub frmRemoteSupportHost_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every close path, including btnClose's Me.Close, and does not cancel the close.
        frmSOS.CloseAll()
    End Sub

    Private Sub frmRemoteSupportHost_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

#End Region

#End Region
End Class
