Imports quameVik.Components
Imports quameVik.CoreFoundation
Imports System.ComponentModel.Design
Imports quameVik.Android
Imports quameVik.CoreModule

Public Class frmMsgCenter
    Inherits AirClient.frmPngBase
    Implements IApplication

    ''' <summary>
    ''' Shared fields hold one value for every frmMsgCenter instance in the AppDomain, not one per
    ''' window.
    ''' </summary>
    Private Shared mFileTransferForm As Form = Nothing
    Private Shared mAirMirrorForm As Form = Nothing
    ''' <summary>
    ''' Public and shared, so any code can turn the safe mode hint off for all windows. It starts as
    ''' True.
    ''' </summary>
    Public Shared ShowSafeModeHint As Boolean = True
    ''' <summary>
    ''' Shared device lists start empty and persist for the life of the AppDomain.
    ''' </summary>
    Private Shared mCloseHintDevices As New List(Of AirDevice)
    Private Shared mSafeModeHintDevices As New List(Of AirDevice)

    Public ReadOnly Property FILE_TRANSFER
        Get
        End Get
    End Property

#Region "Event Define"
    Public Event OnMiniToNormal As EventHandler(Of EventArgs) Implements IApplication.OnMiniToNormal
    Public Event OnCloseMainForm As EventHandler(Of EventArgs) Implements IApplication.OnCloseMainForm
#End Region

#Region "Public"
    ''' <summary>
    ''' blnCanSendClickData defaults to True and is passed to the base form unchanged.
    ''' </summary>
    Public Sub New(ByVal socket As AirSocket, Optional ByVal blnCanSendClickData As Boolean = True)
        MyBase.New(socket, blnCanSendClickData)
        Me.InitializeComponent()
        Me.Language = LanguageInterface.Instance
    End Sub
#End Region

    Protected Overrides Sub InitControls()

        ' pnlinterval is a WithEvents field, so assigning a new instance here moves any Handles
        ' clauses for it onto this panel and drops them from the previous one.
        pnlinterval = New quameVik.CoreModule.skPanel()

        Me.pnlContainer.Minimum = New Size(0, 0)

        ' Image.FromFile throws FileNotFoundException when the file is missing, so all three
        ' images must ship under Resources beside the executable. GDI+ keeps each file locked
        ' until its Image is disposed.
        Dim location As String = System.AppDomain.CurrentDomain.BaseDirectory()
        ' BaseDirectory normally ends with a separator, so the joined path has a doubled
        ' backslash, e.g. "C:\App\" + "\Resources\close.png" gives "C:\App\\Resources\close.png".
        ' Windows accepts this; the backslashes become this system's separator for other systems.
        pnlinterval.CloseImage = System.Drawing.Image.FromFile((location + "\Resources\close.png").Replace("\", IO.Path.DirectorySeparatorChar))

        pnlinterval.ImageLeft = System.Drawing.Image.FromFile((location + "\Resources\scroll-l.png").Replace("\", IO.Path.DirectorySeparatorChar))

        pnlinterval.ImageRight = System.Drawing.Image.FromFile((location + "\Resources\scroll-r.png").Replace("\", IO.Path.DirectorySeparatorChar))

        ' The panel is added only after its three images are set, so it is never part of the
        ' container without them.
        Me.pnlContainer.Add(pnlinterval)

        ' The image is assigned before the control is made visible, so it never appears without
        ' the default picture.
        rdbUserCenter.Image = imgDefaultPic
        rdbUserCenter.Visible = True

        ' Only Android devices write a log entry for this click. On other platforms the click does
        ' nothing in this handler.
        AddHandler btn_Setting.Track, Sub(sender, e)
                                          If Me.Device?.PlatformType = AirPlatformType.Android Then
                                              EventLogger.Log(Me, "User clicked system setting button")
                                          End If
                                      End Sub

        Me.btnConnectFailureGuide.Visible = False


        ' The user centre click handler is attached only for non-iOS devices that support
        ' CheckFunc.Avantor. Elsewhere rdbUserCenter is still shown but this handler does nothing
        ' on click.
        If Not Me.Device?.PlatformType = AirPlatformType.iOS Then
            If quameVik.Android.Feature.IsSupport(CheckFunc.Avantor) Then
                AddHandler rdbUserCenter.MouseClick, Sub(sender, e)
                                                         ' While the web text box has focus, the click only
                                                         ' takes focus away and, outside frmMirror, refreshes
                                                         ' the browser. GotoAvantor runs only on a click made
                                                         ' without that focus.
                                                         If m_blnIsWebTextBoxFocused Then
                                                             Me.ActiveControl = Nothing
                                                             ' A frmMirror instance stops after clearing focus
                                                             ' and never refreshes the browser from this click.
                                                             If TypeOf Me Is frmMirror Then
                                                                 Return
                                                             End If
                                                             Me.DoBrowserRefresh()
                                                             Return
                                                         End If
                                                         GotoAvantor()
                                                     End Sub
            End If
        End If

        ' Socket events are subscribed last, after LoadControls. Unread or settings events raised
        ' before this point are not received by this form.
        LoadControls()
        AddHandler Socket.UnreadMsgReceived, AddressOf Socket_UnreadMsgReceived
        AddHandler Socket.OnSettingsChanged, AddressOf Socket_OnSettingsChanged

    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
    End Sub

#Region "Handlers"

    Private Sub btn_Setting_Track(ByVal sender As Object, ByVal e As quameVik.Android.AirEventArgs)
    End Sub


    ''' <summary>
    ''' Only builds the path. Nothing checks whether the file exists.
    ''' </summary>
    Public Function GetShowModule() As String
        Dim path As String = System.AppDomain.CurrentDomain.BaseDirectory()
        Return path + "\Resources\App-image.png"
    End Function


    Public ReadOnly Property Language As quameVik.CoreFoundation.LanguageInterface Implements IApplication.Language

    Protected Overrides Sub SetInterface()

    End Sub

#Region "Test Mode"
    Private m_blnInTestMode As Boolean
#End Region


#End Region
    Protected Overrides Sub BeforeFormShow()

    End Sub


    Public Shared Function CheckSafeModeHint(ByVal frm As Form) As DialogResult
    End Function

    Protected Overrides Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)

    End Sub

#Region "Privates"

    ''' <summary>
    ''' Walks the whole child tree depth first and gives every descendant a transparent background,
    ''' not only direct children.
    ''' </summary>
    Private Sub SetBackColorTransparent(ByVal ctrl As Control)
        ctrl.BackColor = Color.Transparent
        ' A control with no children ends the recursion after its own colour is set.
        For Each child As Control In ctrl.Controls
            SetBackColorTransparent(child)
        Next
    End Sub

    Public Sub SetTestMode()

    End Sub

    Private Sub imapp_Timeout()
    End Sub
    Private Sub HintMiguTimeout()
    End Sub

    Private Sub HintMsgOkClick()
    End Sub

    Private Function AddItem(ByVal strName As String _
                    , ByVal strText As String _
                    , ByVal fnt As Font _
                    , ByVal img As Image _
                    , ByVal types As Type() _
                    , ByVal sz As Size _
                    , ByVal imgSelected As Image _
                    , ByVal key As AirModelKey _
                    , Optional ByVal imgHover As Image = Nothing _
                    , Optional ByVal clickHandler As EventHandler = Nothing _
                    , Optional ByVal tag As Object = Nothing _
                    , Optional ByVal blnVisible As Boolean = True _
                    , Optional ByVal blnEnabled As Boolean = True) As tbRadioButton
        Dim rdb As New tbRadioButton() With {.Name = strName, .Text = strText, .Font = fnt, .Image = img, .Size = sz,
                                             .CheckedImage = imgSelected, .HoverImage = imgHover, .Tag = If(tag, key),
                                             .Visible = blnVisible, .Enabled = blnEnabled, .Dock = DockStyle.Top}
        If clickHandler IsNot Nothing Then AddHandler rdb.Click, clickHandler
        AddHandler rdb.MouseLeave, AddressOf rdb_MouseLeave
        Me.mItems.Add(rdb)
        Me.pnlSidebar.Controls.Add(rdb)
        rdb.BringToFront()
        Return rdb
    End Function

    Private Sub rdb_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub UpdateTheme()
    End Sub

#End Region

    Public Function GetClickedItem() As tbRadioButton Implements IApplication.GetClickedItem
        Return Me.mItems.FirstOrDefault(Function(rdb) rdb.Checked)
    End Function
    Public Function GetClickedItemName() As String Implements IApplication.GetClickedItemName
        Dim rdb As tbRadioButton = Me.GetClickedItem()
        Return If(rdb Is Nothing, String.Empty, rdb.Name)
    End Function
    Public Sub GotoSettings() Implements IApplication.GotoSettings
        Me.menuMain.Show(Me.btn_Setting, New Point(0, Me.btn_Setting.Height))
    End Sub
    Public Sub GotoSMSGroup(ByVal device As AirDevice, ByVal strPhone As String)
    End Sub

    Public Sub GotoSMS(ByVal device As AirDevice, ByVal cont As Contact, ByVal strPhone As String)

    End Sub
    Public Sub GotoSMS(ByVal device As AirDevice, ByVal strContactId As String, ByVal strPhone As String)
    End Sub
    Public Sub GotoSMS(ByVal device As AirDevice, ByVal strPhone As String)
    End Sub
    Public Sub GotoNotification(ByVal device As AirDevice)

    End Sub

    Public Sub GotoNotification(ByVal device As AirDevice, ByVal notify As AirNotify)

    End Sub

    Public Sub GotoSystemNotification()

    End Sub


    Public Sub GotoFileTransfer(ByVal device As AirDevice)
        If device Is Nothing Then Return
        Dim frm As New frmPushFileTaskList(device.DeviceFile)
        AddHandler frm.OnAddTask, Sub() Call New frmPushFileStartPush(device) With {.TaskID = DateTime.Now.Ticks.ToString()}.Show(frm)
        AddHandler frm.OnBack, Sub() frm.Close()
        frm.Show(Me)
    End Sub
    Public Sub GotoCallHistory(ByVal device As AirDevice)
    End Sub


    Public Sub GotoAirMirror(ByVal device As AirDevice, ByVal action As AirMirrorMode)
        If device IsNot Nothing Then Call New frmVNC(device).Show(Me)
    End Sub
    Public Sub GotoUSBTool(ByVal device As AirDevice)
        Call New frmBusinessUSBDeviceControl(device).Show(Me)
    End Sub

    Public Sub ExitApp() Implements IApplication.ExitApp
        RaiseEvent OnCloseMainForm(Me, EventArgs.Empty)
        Me.mTray.Dispose()
        Application.Exit()
    End Sub

    Public ReadOnly Property Socket As AirSocket
        Get
            Return Me.mSocket
        End Get
    End Property

    Public ReadOnly Property User As AirUser
        Get
            Return Me.mSocket.User
        End Get
    End Property

#Region "Service Provider Implementors"
    Public Sub AddService(ByVal serviceType As Type, ByVal serviceInstance As Object) Implements IServiceContainer.AddService
        Me.mServices.AddService(serviceType, serviceInstance)
    End Sub
    Public Sub AddService(ByVal serviceType As Type, ByVal serviceInstance As Object, ByVal promote As Boolean) Implements IServiceContainer.AddService
        Me.mServices.AddService(serviceType, serviceInstance, promote)
    End Sub

    Public Sub AddService(ByVal serviceType As System.Type, ByVal callback As System.ComponentModel.Design.ServiceCreatorCallback) Implements System.ComponentModel.Design.IServiceContainer.AddService
        Me.mServices.AddService(serviceType, callback)
    End Sub
    Public Sub AddService(ByVal serviceType As System.Type, ByVal callback As System.ComponentModel.Design.ServiceCreatorCallback, ByVal promote As Boolean) Implements System.ComponentModel.Design.IServiceContainer.AddService
        Me.mServices.AddService(serviceType, callback, promote)
    End Sub

    Public Sub RemoveService(ByVal serviceType As System.Type) Implements System.ComponentModel.Design.IServiceContainer.RemoveService
        Me.mServices.RemoveService(serviceType)
    End Sub
    Public Sub RemoveService(ByVal serviceType As System.Type, ByVal promote As Boolean) Implements System.ComponentModel.Design.IServiceContainer.RemoveService
        Me.mServices.RemoveService(serviceType, promote)
    End Sub

    ''' <summary>
    ''' 获取服务
    ''' </summary>
    ''' <param name="serviceType"></param>
    ''' <returns></returns>
    Public Function GetService(ByVal serviceType As System.Type) As Object Implements System.IServiceProvider.GetService
        Return Me.mServices.GetService(serviceType)
    End Function

#End Region

#Region "其它"
    Public Shared ReadOnly Property CloseHintDevices
        Get
        End Get
    End Property
    Public Shared ReadOnly Property SafeModeHintDevices
        Get
        End Get
    End Property

    Private Sub ConfirmCloseOkClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Shared Function GetDeviceName(ByVal devices As List(Of AirDevice)) As String

    End Function
    Public Shared Sub SendExitHomePage(ByVal key As AirModelKey)
    End Sub
#End Region


    Private Sub btnOnlineService_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


    Private Sub btnAuthCode_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub AuthcodeInfo_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private m_blnShowAuthcodeInfo As Boolean
    Private Sub ShowAuthcodeInfo()
    End Sub

    Private Sub NetLess_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnlineService_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub Feedback_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ConnectFailureGuide_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The guide drops down under the button; it closes when it loses the focus, and Retry
        ' connects again.
        Dim frm As New frmConnectFailedGuide(Me, ModuleType.NewMessage) With {.StartPosition = FormStartPosition.Manual, .CanRetry = True}
        frm.Location = Me.btnConnectFailureGuide.PointToScreen(New Point(0, Me.btnConnectFailureGuide.Height))
        AddHandler frm.Deactivate, Sub() frm.Close()
        AddHandler frm.OnRetry, Sub()
                                    frm.Close()
                                    Me.Socket?.Connect()
                                End Sub
        frm.Show(Me)
    End Sub

    Private Sub Floating_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub UpdateNetState(ByVal state As Object)
    End Sub

    Private Sub NoDisturb_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub Web_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub Company_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    '消息总数
    Private Sub Socket_UnreadMsgReceived(ByVal sender As Object, ByVal e As AirUnreadMsgArgs)
        Me.BeginInvoke(New Action(Sub() Me.UpdateUnreadMsgCount(e.MsgType, e.Count)))
    End Sub
    '消息数
    Private Sub UpdateUnreadMsgCount(ByVal msgType As quameVik.Android.AirUnreadMsgType, ByVal count As Integer)
        Me.mUnreadCounts(msgType) = count
        If count > 0 Then Me.mTray.ShowBalloonTip(String.Format(Me.Language.GetString("{0} unread ({1})"), count, msgType))
        Dim rdb As tbRadioButton = Me.mItems.FirstOrDefault(Function(item) item.Name = AirModelKey.Devices.ToString())
        If rdb Is Nothing Then Return
        Dim intTotal As Integer = Me.mUnreadCounts.Values.Sum()
        rdb.Text = Me.Language.GetString("Devices") & If(intTotal > 0, " (" & intTotal & ")", String.Empty)
    End Sub

    Private Sub Socket_OnSettingsChanged(ByVal sender As Object, ByVal e As SettingsChangedEventArgs)

    End Sub

    Private Sub ShowCert(ByVal blnShow As Boolean)
    End Sub

    Private Sub rdbNotiAndAct_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub GotoAvantor()

    End Sub

    Private Sub MainForm_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosed
        Me.mTray.Dispose()
    End Sub

    Private Sub AirModel_Track(ByVal sender As Object, ByVal e As AirEventArgs)

    End Sub

    Private Sub btnToolBox_MouseClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnToolBox_MouseHover()

    End Sub

    Private Sub btnToolBox_MouseLeave()

    End Sub

    Private Sub AirDevice_Track(ByVal sender As Object, ByVal e As AirEventArgs)

    End Sub

    Private Sub RefreshToolBox()

    End Sub

    Public Function IsInFileTransfer(ByVal dev As AirDevice) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' 键盘事件
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub btnVoice_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub btnVoice_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

    End Sub

    Private Sub btnVoice_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
    End Sub

    Private Sub btnVideo_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnWindow_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnVideo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    End Sub

    Public Sub ShowMsgCenter()
    End Sub

    Private Sub MainForm_StateChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnScreenShot_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


    Private Sub MainForm_Activated(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Function ShowBlockMessage() As Boolean
    End Function

    Private Sub WebContainer_ContentUpdated(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
End Class
