Imports System.Windows.Forms
Imports quameVik.Android
Imports System.ComponentModel
Imports System.Timers
Imports BrightIdeasSoftware

Partial Public Class frmNearbyDeviceListview
	Inherits frmDeviceListViewBase

	Dim mNearbyDevices As AirNearbyDevices
	Dim mNeighborInfo1 As frmNeighborInfo
	Dim mNeighborInfo2 As frmNeighborInfo
	Dim mNeighborInfo3 As frmNeighborInfo
	Dim mFrmNoNearby As frmNoNearby
	Dim mFrmAlterNickname As frmAlterNickname
	''' <summary>
	''' 发现新设备时，提示框
	''' </summary>
	Dim WithEvents mTip As frmNearbyTip
	Dim WithEvents mGuide As ucNearbyBottom
	Dim blnIsPromptShow As Boolean
	''' <summary>
	''' The ids the list showed after the last report; Nothing until the first report fills it.
	''' </summary>
	Dim mLstListedIds As List(Of String)
	Dim blnIsGuideShow As Boolean
	Dim blnIsBonjourInstalling As Boolean

#Region "Public Properties"
	Public ReadOnly Property HadSelectedDevice As Boolean
		Get
			Return True
		End Get
	End Property
#End Region

#Region "Constructor..."
	Public Sub New(user As AirUser)
		MyBase.New(user)
		InitializeComponent()
	End Sub
#End Region

#Region "Private Methods"
	''' <summary>
	''' Shared, so all instances of this form use one timer. System.Timers.Timer raises Elapsed
	''' on a pool thread unless SynchronizingObject is set, so handlers must get back to the UI
	''' thread before touching controls.
	''' </summary>
	Private Shared tmOnvisible As New System.Timers.Timer()
	Dim blnIsSearchShow As Boolean
	Dim pnlSearch As quameVik.Components.tbPanel
	Private Sub SetGuidePanelVisible()
		If mGuide Is Nothing Then
			mGuide = New ucNearbyBottom() With {.Dock = DockStyle.Bottom, .Height = 130}
			Me.Controls.Add(mGuide)
		End If
		mGuide.Visible = lvw.Items.Count = 0
	End Sub

	Private Sub mGuide_OnClickSearching(sender As ucNearbyBottom) Handles mGuide.OnClickSearching
		OnRefresh()
	End Sub

	''' <summary>
	''' Base data is set up first, then the NearbyDevices source is set to one-second ticks and
	''' this form subscribes to its events.
	''' </summary>
	Protected Overrides Sub IntiData()
		MyBase.IntiData()
		SetGuidePanelVisible()
		mUser.NearbyDevices.Tick = TickTime.Second

		' Every handler added here must be removed in BeforeFormClose. Otherwise NearbyDevices
		' keeps a reference to this form and keeps calling into it after close.
		AddHandler mUser.NearbyDevices.OnNearbyDevicesChanged, AddressOf OnNearbyDeviceChanged
		AddHandler mUser.NearbyDevices.OnNeighborMessageUnRead, AddressOf OnNeighborMessageUnRead
		AddHandler mUser.NearbyDevices.OnNeighborMessageInfoChanged, AddressOf OnNeighborMessageInfoChanged
		AddHandler mUser.NearbyDevices.OnNearbyDevicesErrorOccur, AddressOf OnNearbyDevicesErrorOccur
	End Sub

	''' <summary>
	''' The base decides on pblnCancelClose first; a cancelled close keeps the handlers, so the open
	''' form goes on following the nearby devices.
	''' </summary>
	Protected Overrides Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
		MyBase.BeforeFormClose(pblnCancelClose)
		If pblnCancelClose Then Return
		RemoveHandler mUser.NearbyDevices.OnNearbyDevicesChanged, AddressOf OnNearbyDeviceChanged
		RemoveHandler mUser.NearbyDevices.OnNeighborMessageUnRead, AddressOf OnNeighborMessageUnRead
		RemoveHandler mUser.NearbyDevices.OnNeighborMessageInfoChanged, AddressOf OnNeighborMessageInfoChanged
		RemoveHandler mUser.NearbyDevices.OnNearbyDevicesErrorOccur, AddressOf OnNearbyDevicesErrorOccur
		If mTip IsNot Nothing Then mTip.Close()
	End Sub

	Protected Overrides Sub SetInterface()
		Me.Text = GetString("Nearby Devices")
	End Sub

	Public Sub ShowMe()
		' Restores a minimized window before activating and showing it, so the form comes back
		' at normal size.
		Me.WindowState = FormWindowState.Normal
		Me.Activate()
		Me.Show()
		' Where no window manager runs, Activate does not raise the window; BringToFront does.
		Me.BringToFront()
	End Sub

	Private Sub StartGuideTimer()
	End Sub

	Private Sub OnOnvisibleTimerElapsed(sender As Object, e As ElapsedEventArgs)
	End Sub

	''' <summary>
	''' 创建ObjectListView
	''' </summary>
	''' <param name="imlSmall"></param>
	''' <param name="imlLarge"></param>
	''' <param name="lvw"></param>
	''' <param name="allowDrag"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Protected Overrides Function CreateListView(imlSmall As ImageList,
												imlLarge As ImageList,
												Optional lvw As ObjectListView = Nothing,
												Optional allowDrag As Boolean = True) As ObjectListView
		Return lvw
	End Function

#End Region

#Region "附近设备指引"
	Private Sub ShowMobileGuide()
	End Sub

	''' <summary>
	''' 打开手机客户端指引界面
	''' </summary>
	Private Sub OnInstallerExited(sender As Object, e As EventArgs)
	End Sub

	''' <summary>
	''' 显示二维码
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub ShowQRCode(sender As Object, e As EventArgs)
	End Sub
#End Region

#Region "添加设备"
	''' <summary>
	''' 添加设备的UI
	''' </summary>
	''' <remarks></remarks>
	Private Sub AddDeviceUI()
	End Sub
#End Region

#Region "VM 中的事件"

	Private Sub OnNearbyDeviceChanged(sender As Object, e As AirNearbyDevicesChangedEventArgs)
		If Me.InvokeRequired Then
			Me.BeginInvoke(New EventHandler(Of AirNearbyDevicesChangedEventArgs)(AddressOf OnNearbyDeviceChanged), sender, e)
			Return
		End If
		lvw.SetObjects(e.Devices)
		OnFlush()
		SetGuidePanelVisible()
		' The first report after opening only fills the list; a device that comes later is newly found.
		If mLstListedIds IsNot Nothing AndAlso e.Devices.Any(Function(d) Not mLstListedIds.Contains(d.DeviceId)) Then OnItemAdded()
		mLstListedIds = e.Devices.Select(Function(d) d.DeviceId).ToList()
	End Sub

	Private Sub OnNeighborMessageUnRead(sender As Object, e As AirUnreadMsgArgs)
	End Sub

	Private Sub OnNeighborMessageInfoChanged(sender As Object, e As AirUnreadMsgArgs)
	End Sub

	Private Sub OnNearbyDevicesErrorOccur(sender As Object, e As AirNearbyDevicesErrorEventArgs)
	End Sub

	''' <summary>
	''' 最多当有手机发现的时候，才弹出手机管家
	''' </summary>
	Protected Overrides Sub OnItemAdded()
		If blnIsPromptShow Then Return
		Dim device As AirDevice = lvw.Objects.Cast(Of AirDevice)().Last(Function(d) Not mLstListedIds.Contains(d.DeviceId))
		blnIsPromptShow = True
		mTip = New frmNearbyTip()
		mTip.lblTip.Text = String.Format(GetString("Nearby.DeviceFound"), device.DeviceName)
		mTip.Show()
	End Sub

	Private Sub mTip_Click(sender As Object, e As EventArgs) Handles mTip.Click
		ShowMe()
	End Sub

	Private Sub mTip_FormClosed(sender As Object, e As FormClosedEventArgs) Handles mTip.FormClosed
		blnIsPromptShow = False
	End Sub

#End Region
#Region "搜索条"
	Private Sub LocationOnSearch(sender As Object, e As EventArgs)
	End Sub

	Private Sub btnSearch_Click(sender As Object, e As EventArgs)
	End Sub

	''' <summary>
	''' 显示和隐藏搜索条
	''' </summary>
	''' <param name="blnShow"></param>
	Private Sub AdjustLocationOnSearch(blnShow As Boolean)
	End Sub

	Private Sub lblCleanSearch_Click(sender As Object, e As EventArgs)
	End Sub

#End Region

	''' <summary>
	''' 保证设备图标位置正确
	''' </summary>
	''' <param name="c"></param>
	''' <remarks></remarks>
	Private Sub AdjustDeviceIcon(c As Object)
	End Sub
End Class

Partial Public Class frmNearbyDeviceListview
	Inherits frmDeviceListViewBase

#Region "事件函数"

	Protected Overrides Sub OnRefresh()
		mUser.NearbyDevices.Refresh()
	End Sub

	''' <summary>
	''' Orders the devices by the text of the SortKey column, once a column was clicked.
	''' </summary>
	Protected Overrides Sub OnFlush()
		MyBase.OnFlush()
		If SortKey < 0 Then Return
		Dim col As OLVColumn = DirectCast(lvw.Columns(SortKey), OLVColumn)
		lvw.SetObjects(lvw.Objects.Cast(Of Object)().OrderBy(Function(o) col.GetStringValue(o)).ToList())
	End Sub
#End Region

#Region "添加设备模块, 判断能否连接WIFI，无线网络等"

	Public Sub OnFriendChanged(sender As Object, e As AirFriendArgs)
		If e.FriendInfo.IsMyDevice AndAlso e.FriendInfo.Device.UserID = UserID _
			AndAlso e.FriendInfo.Device.Online Then
		End If
	End Sub

	Public Sub mDeviceControl_OnPhotoLoaded(sender As Object, e As EventArgs)
	End Sub

	''' <summary>
	''' 创建 “未启动手机无线网络” 和 “信息栏” 等部件，用于挂在设备图标下
	''' </summary>
	''' <remarks></remarks>
	Private Sub CreateDeviceControl()
	End Sub

#End Region

#Region "搜索功能，按职能，邮箱，手机号搜索"

	Protected Overrides Sub OnSearch()
		MyBase.OnSearch()
	End Sub

	''' <summary>
	''' 在一个uc上面绘制一张图片，用于显示手机处于无网络连接时的场景
	''' </summary>
	''' <remarks></remarks>
	Private Sub DrawNoNetworkImage()
	End Sub

	Protected Overrides Sub OnBack()
		Me.Close()
	End Sub

#End Region

#Region "标题"

#Region "搜索, 保证搜索置于最底端，搜索内容高亮显示"

	''' <summary>
	''' 搜索
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Protected Overrides Sub lvw_BeforeSorting(sender As Object, e As BeforeSortingEventArgs)
		' Cancels ObjectListView's built-in sort; the clicked column's index is kept in SortKey,
		' and the flush orders the list by it.
		e.Canceled = True

		' SortKey is written only when a different column is clicked, not on a repeat click of
		' the same one.
		If e.ColumnToSort.Index <> SortKey Then
			SortKey = e.ColumnToSort.Index
		End If
		OnFlush()
	End Sub

	Protected Overrides Sub OnClickViewList()
		' ViewType is set before OnFlush so the flush already sees the details view.
		ViewType = ListViewType.DetailsView
		OnFlush()
	End Sub

	Private Sub lvw_Scroll(sender As Object, e As ScrollEventArgs)
	End Sub

#End Region

#End Region

	Private Sub OntxtNicknameTextChanged(sender As Object, e As EventArgs)
	End Sub

	''' <summary>
	''' Start WANClientWindow
	''' </summary>
	''' <remarks></remarks>
	Private Sub StartWANClientWindow()
	End Sub

	''' <summary>
	''' 手动添加设备模块，复制地址 -》输入-》点击连接
	''' </summary>
	''' <remarks></remarks>
	Private Sub ManualAddDevice()
	End Sub
End Class
