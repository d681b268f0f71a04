Imports System.Drawing.Drawing2D
Imports quameVik.Android.ControlMobile
Imports CoreCefSharp
Imports System.Web
Imports quameVik.Components
Imports quameVik.Android

Public Class frmActionMenu
    Inherits frmPngBase

    ''' <summary>
    ''' This holds one frmVNC per device ID, shared by every menu instance. Adding the same ID twice
    ''' throws, so check with ContainsKey first.
    ''' </summary>
    Public Shared dicCloneDevices As Dictionary(Of String, frmVNC) = New Dictionary(Of String, frmVNC)

    ''' <summary>
    ''' An unknown deviceID is a no-op. Pass onlyRemoveDict = True when the form is already closing
    ''' itself, so it is only dropped from the table and not closed again.
    ''' </summary>
    Public Shared Sub CloseCloneDevice(ByVal deviceID As String, Optional onlyRemoveDict As Boolean = False)
        If Not dicCloneDevices.ContainsKey(deviceID) Then Return
        If Not onlyRemoveDict Then
            Dim frm = dicCloneDevices(deviceID)
            ' Invoke runs Close and Dispose on the form's own UI thread and waits for them, so
            ' this can be called from any thread.
            frm.Invoke(New MethodInvoker(Sub()
                                             frm.Close()
                                             frm.Dispose()
                                         End Sub))
        End If
        ' The entry is removed only after the form has been closed, or straight away when
        ' onlyRemoveDict is set.
        dicCloneDevices.Remove(deviceID)
    End Sub

    Public Sub New(ByVal dev As AirDevice)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Public Sub RefreshAction()

    End Sub

    ''' <summary>
    ''' intOffset is a running offset passed ByRef and shared across successive buttons. On overflow, intOffset
    ''' steps back 28 and the button moves to x = 150 + intOffset * 5, y = 126. intOffset then always gains 28, so
    ''' an overflowing call leaves intOffset where it started. Otherwise intOffset advances 28 and the button stays
    ''' put. For example, with intOffset = 56 and overflow, the button goes to x = 290 and intOffset ends at 56.
    ''' Without overflow, intOffset ends at 84.
    ''' </summary>
    Private Sub RefreshState(ByRef intOffset As Integer, ByRef btn As tbMiddleCenterIconButton)
        ' GetOverflow returns an Integer, which If reads as a Boolean, so any nonzero result
        ' counts as overflow.
        If GetOverflow(intOffset) Then
            ' This must come before the location line, because the position is computed from the
            ' stepped-back value.
            intOffset -= 28
            btn.Location = New Point(150 + intOffset * 5, 126)
        End If
        intOffset += 28
    End Sub

    Private Function GetOverflow(ByVal intOffset As Integer) As Integer


    End Function

    Private Function GetNextPosition(ByVal intOffset As Integer) As Integer


    End Function

    ''' <summary>
    ''' One action menu per device ID: NewActionMenu makes it (removing an older one), GetActionMenu
    ''' finds it or gives Nothing, RemoveMenu closes it and drops it.
    ''' </summary>
    Private Shared dicMenus As New Dictionary(Of String, frmActionMenu)

    Public Shared Function NewActionMenu(ByVal dev As AirDevice) As frmActionMenu
        RemoveMenu(dev)
        dicMenus.Add(dev.DeviceId, New frmActionMenu(dev))
        Return dicMenus(dev.DeviceId)
    End Function

    Public Shared Function GetActionMenu(ByVal dev As AirDevice) As frmActionMenu
        Dim frm As frmActionMenu = Nothing
        dicMenus.TryGetValue(dev.DeviceId, frm)
        Return frm
    End Function

    Public Shared Sub RemoveMenu(ByVal dev As AirDevice)
        Dim frm As frmActionMenu = GetActionMenu(dev)
        If frm Is Nothing Then Return
        dicMenus.Remove(dev.DeviceId)
        frm.Close()
        frm.Dispose()
    End Sub


    Private _hideAction As ActionMenuType

    Public Property HideAction() As ActionMenuType
        Get
            Return _hideAction
        End Get
        Set(value As ActionMenuType)
            _hideAction = value
        End Set
    End Property

    Private Function IsHideActionEnabled() As Boolean
        Return True
    End Function

    Private Function IsShowActionEnabled() As Boolean
        Return True
    End Function


    Public Property IsInFullScreen As Boolean


    Public Property IsAddon As Boolean

    Public Event HideActionChanged As EventHandler

    Public Event ScreenshotClick As EventHandler
    Public Event SaveAsClick As EventHandler
    Public Event OpenFolder As EventHandler

    Public Event SaveToClip As EventHandler

    Public Event VideoClick As EventHandler

    Public Event InputClick As EventHandler

    Public Event SwitchDefinition As EventHandler

    Public Event AmendRotate As EventHandler

    Public Event Restart As EventHandler

    Public Event VolumnUp As EventHandler

    Public Event VolumnDown As EventHandler

    Public Event LockScreen As EventHandler

    Public Event TopDown As EventHandler

    Public Event BottomUp As EventHandler

    Public Event ZoomIn As EventHandler

    Public Event ZoomOut As EventHandler

    Public Event RequestAR As EventHandler

    Public Event FitScreen As EventHandler

    Public Event ShowFileManagement As EventHandler

    Public Event ShowQuality As EventHandler

    Public Event RotateTouch As EventHandler

    Public Event Kiosk As EventHandler

    Public Event ListeningClick As EventHandler

    Public Event ListeningDisable As EventHandler

    Public Event VoIPClick As EventHandler

    Public Event VoIPDisable As EventHandler

    Public Event SafeModeClicked As EventHandler

    Public Event AMNormal As EventHandler

    Private Sub btnScreenshot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnScreenshot.Click
        RaiseEvent ScreenshotClick(Me, e)
    End Sub

    Private Sub ClickSaveAs(ByVal sender As Object, ByVal e As EventArgs) Handles smiSaveAs.Click
        RaiseEvent SaveAsClick(Me, e)
    End Sub

    Private Sub ClickOpenFolder(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub ClickSaveToClip(ByVal sender As Object, ByVal e As EventArgs) Handles smiSaveToClip.Click
        RaiseEvent SaveToClip(Me, e)
    End Sub


    Private Sub btnVideo_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnClipboard_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnDefinition_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnRotate_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnRestart_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnVolumeUp_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnVolumnDown_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnZoomIn_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnLock_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnAR_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnFileManagement_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnListening_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub


    Private Sub btnVoIP_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnQuality_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub tsmiHD_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub tsmiSD_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub tsmiLD_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnSafeMode_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnVolumn_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Public Sub SwitchQuality(ByVal quality As ScreenshotDefinition)

    End Sub


    Private Sub ShowQualityMenu()

    End Sub


    Private Sub btnRotateTouch_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub frmActionMenu_Load(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub ForbidHandle(ByVal blnForbidHandle As Boolean)

    End Sub

    Public Sub RecordingVideo(ByVal blnRecordingVideo As Boolean)

    End Sub

    Public Sub EnabledRecordingVideo(ByVal blnEnabledTranscribe As Boolean)

    End Sub

    Public Sub Definition(ByVal quality As ScreenshotDefinition)

    End Sub

    Public Sub UserAirInput(ByVal blnUseAirIme As Boolean)

    End Sub

    Private Sub btnFit_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub SetListentingState()


    End Sub

    Public Sub SetVoIPState()


    End Sub

    Public Sub SetNewState()

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnKiosk_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmActionMenu_FormClosing(sender As Object, e As EventArgs)

    End Sub

End Class
