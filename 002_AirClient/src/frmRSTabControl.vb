' A Windows Forms tab form, built on the shared base GUI form, that stores the application
' interface and one AirDevice passed in at construction. Its overrides and device-event handlers
' do nothing, so its behaviour comes from the base form and the designer setup.
#Const ANDROMS_PUBLIC = 1

Imports quameVik.CoreModule
Imports quameVik.Android
Imports quameVik.Components
Imports AirClient.My.Resources
Imports quameVik.CoreAudio
Imports quameVik.RootTools


Partial Public Class frmRSTabControl
    Inherits quameVik.Components.tbBaseGuiForm

    Private pApplication As IApplication
    Private normalColor As Color
    Private selectedColor As Color
    Private lastTickTime As DateTime

    Public ReadOnly Property IsWinControl As Boolean
        Get
            ' Always True, without checking the device or the application.
            Return True
        End Get
    End Property

    Public Sub New(ByVal application As IApplication, ByVal dev As AirDevice)

        ' The base constructor runs first with the same application. InitializeComponent then
        ' builds the designer controls, before pApplication and Dev are assigned.
        MyBase.New(application)
        InitializeComponent()

        Me.pApplication = application
        Me.Dev = dev

    End Sub

    ''' <summary>
    ''' Leaves pblnCancelClose unchanged, so this form never cancels its own close here.
    ''' </summary>
    Protected Overrides Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
    End Sub

    Protected Overrides Sub InitControls()
    End Sub

    Private Sub computeFontSize()
    End Sub

    ''' <summary>
    ''' Does not call MyBase.OnSizeChanged, so the standard Windows Forms handling that raises
    ''' SizeChanged does not run for this form.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
    End Sub

    Private Sub Dev_Opened(sender As Object, e As AirEventArgs)

    End Sub
    Private Sub Dev_Closing(sender As Object, e As AirEventArgs)

    End Sub

    Private Sub GetMac()
    End Sub


    Private Sub Dev_IsOnlineChanged(sender As Object, e As AirDeviceOnlineStatusArgs)
    End Sub


    Private Sub Dev_DeviceStateChanged(sender As Object, e As EventArgs)
    End Sub


    Private Sub ButtonTick()
    End Sub

    Private Sub Dev_Problem(sender As Object, e As EventArgs)


    End Sub


    Public Sub SelectButtonType(isConnect As Boolean)

    End Sub

    ''' <summary>
    ''' 投屏方法
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub btnMirror_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Control_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub wifiSetting_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonClick()
    End Sub

End Class
