''' <summary>
''' The modules of the sidebar that have no Goto method of their own open their screens here, for
''' the device selected in the device list.
''' </summary>
Partial Public Class frmMsgCenter

    ''' <summary>
    ''' The sidebar's module buttons; mItems(0) is checked at the end of LoadControls, so the list
    ''' must hold an item by then or the index throws.
    ''' </summary>
    Private ReadOnly mItems As New List(Of tbRadioButton)
    Private ReadOnly mUnreadCounts As New Dictionary(Of AirUnreadMsgType, Integer)
    Private ReadOnly mTray As New frmLogin()
    Private ReadOnly mServices As New System.ComponentModel.Design.ServiceContainer()
    Private ReadOnly pnlSidebar As New Panel() With {.Dock = DockStyle.Left, .Width = 190}
    ''' <summary>
    ''' WithEvents lets dgvDevices_SelectionChanged use Handles. Single full-row selection keeps
    ''' CurrentRow as the one chosen row, and the single column added in LoadControls fills the
    ''' width with its header hidden.
    ''' </summary>
    Private WithEvents dgvDevices As New tbDataGridViewEx() With {.Dock = DockStyle.Fill, .ReadOnly = True,
        .AllowUserToAddRows = False, .RowHeadersVisible = False, .ColumnHeadersVisible = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White}

    ''' <summary>
    ''' The device chosen in the device list; the modules open for it.
    ''' </summary>
    Public ReadOnly Property SelectedDevice As AirDevice
        Get
            ' Reads the shared AirMore.CurDevice, so every window reading it sees the same device;
            ' selection changes and RefreshDeviceList write it.
            Return AirMore.CurDevice
        End Get
    End Property

    ''' <summary>
    ''' Builds the sidebar of modules and the device list of the account.
    ''' </summary>
    Private Sub LoadControls()
        Me.Controls.Add(Me.pnlSidebar)
        ' SendToBack makes the sidebar dock first, so it keeps the left edge and the other docked
        ' controls fill what remains.
        Me.pnlSidebar.SendToBack()
        Me.dgvDevices.Columns.Add("colDevice", String.Empty)
        Me.pnlContainer.Add(Me.dgvDevices)
        Me.dgvDevices.BringToFront()
        Me.lblNickname.Text = APP_NAME & " - " & Me.User.UserID

        Dim sz As New Size(190, 36)
        ' The click lambdas read SelectedDevice when they run, so each module opens for the device
        ' selected at click time, not at build time.
        Me.AddItem(AirModelKey.Devices.ToString(), Me.Language.GetString("Devices"), Me.Font, Nothing, {GetType(tbDataGridViewEx)}, sz, Nothing, AirModelKey.Devices, clickHandler:=Sub() Me.RefreshDeviceList())
        Me.AddItem(AirModelKey.AddDevice.ToString(), Me.Language.GetString("Add device"), Me.Font, Nothing, {GetType(frmAddDevice)}, sz, Nothing, AirModelKey.AddDevice, clickHandler:=Sub() AppContext.Mainform.OpenNewDevice())
        Me.AddItem("EditDevice", Me.Language.GetString("Edit device"), Me.Font, Nothing, {GetType(frmEditDevice)}, sz, Nothing, AirModelKey.Devices, clickHandler:=Sub() Me.GotoEditDevice(Me.SelectedDevice))
        Me.AddItem("RSDevice", Me.Language.GetString("Remote support devices"), Me.Font, Nothing, {GetType(frmAddRSDevice)}, sz, Nothing, AirModelKey.RemoteSupport, clickHandler:=Sub() Me.GotoAddRSDevice())
        Me.AddItem(AirModelKey.RemoteSupport.ToString(), Me.Language.GetString("Remote support"), Me.Font, Nothing, {GetType(frmRemoteSupportHost)}, sz, Nothing, AirModelKey.RemoteSupport, clickHandler:=Sub() Me.GotoRemoteSupport(Me.SelectedDevice))
        Me.AddItem(AirModelKey.RemoteControl.ToString(), Me.Language.GetString("Remote control"), Me.Font, Nothing, {GetType(frmVNC)}, sz, Nothing, AirModelKey.RemoteControl, clickHandler:=Sub() Me.GotoAirMirror(Me.SelectedDevice, AirMirrorMode.Control))
        Me.AddItem(AirModelKey.Nearby.ToString(), Me.Language.GetString("Nearby Devices"), Me.Font, Nothing, {GetType(frmNearbyDeviceListview)}, sz, Nothing, AirModelKey.Nearby, clickHandler:=Sub() Me.GotoNearby())
        Me.AddItem(AirModelKey.FileTransfer.ToString(), Me.Language.GetString("Push files"), Me.Font, Nothing, {GetType(frmPushFileTaskList)}, sz, Nothing, AirModelKey.FileTransfer, clickHandler:=Sub() Me.GotoFileTransfer(Me.SelectedDevice))
        Me.AddItem(AirModelKey.DeleteFiles.ToString(), Me.Language.GetString("Delete files"), Me.Font, Nothing, {GetType(frmPushDeleteStartPush)}, sz, Nothing, AirModelKey.DeleteFiles, clickHandler:=Sub() Me.GotoDeleteFiles(Me.SelectedDevice))
        Me.AddItem(AirModelKey.USBTool.ToString(), Me.Language.GetString("USB tool"), Me.Font, Nothing, {GetType(frmBusinessUSBDeviceControl)}, sz, Nothing, AirModelKey.USBTool, clickHandler:=Sub() Me.GotoUSBTool(Me.SelectedDevice))
        Me.mItems(0).Checked = True
        Me.menuMain.Items.Add(Me.Language.GetString("Connection failure guide"), Nothing, AddressOf Me.ConnectFailureGuide_Click)
        Me.menuMain.Items.Add(Me.Language.GetString("Verify phone"), Nothing, Sub() frmVerificationMobile.ShowForm(Me.Device, Me))
        Me.menuMain.Items.Add(Me.Language.GetString("Exit"), Nothing, Sub() Me.ShowExitHint())

        ' DevicesChanged may come from another thread; the handler moves the refresh to the UI
        ' thread.
        AddHandler Me.User.DevicesChanged, AddressOf User_DevicesChanged
        Me.RefreshDeviceList()
    End Sub

    Private Sub User_DevicesChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' BeginInvoke needs a window handle, so changes raised before it exists are skipped. The
        ' call posts without waiting, so the raising thread is not blocked.
        If Me.IsHandleCreated Then Me.BeginInvoke(New Action(AddressOf Me.RefreshDeviceList))
    End Sub

    ''' <summary>
    ''' One group row for the account, then one row a device: name, remark and online state.
    ''' </summary>
    Public Sub RefreshDeviceList()
        ' The grid is rebuilt from scratch each time. Its first row is the account group row with
        ' no Tag, for example "My devices (3)" for three devices; selecting it is ignored.
        Me.dgvDevices.Rows.Clear()
        Dim lstDevices As List(Of AirDevice) = Me.User.Devices
        Me.dgvDevices.Rows.Add(New tbDataGridViewContactRow(True, String.Format("{0} ({1})", Me.Language.GetString("My devices"), lstDevices.Count)) With {.Height = 30})
        For Each dev As AirDevice In lstDevices
            Dim row As New tbDataGridViewContactRow() With {.tbTitle = dev.DeviceName, .tbRemark = dev.Comment, .Tag = dev, .Height = 48,
                .tbDeviceOnlineStatues = If(dev.Online, AirDeviceOnlineStatus.Online, AirDeviceOnlineStatus.Offline)}
            Me.dgvDevices.Rows.Add(row)
            ' Removing before adding keeps one handler per device, because each refresh visits
            ' every device again and would otherwise add one more handler each time.
            RemoveHandler dev.IsOnlineChanged, AddressOf Device_IsOnlineChanged
            AddHandler dev.IsOnlineChanged, AddressOf Device_IsOnlineChanged
            ' Devices are matched by DeviceId, and CurDevice is replaced with this list's object.
            ' Because CurDevice is already set when CurrentCell selects the row, SelectionChanged
            ' sees the same object and raises no DeviceChanged.
            If AirMore.CurDevice IsNot Nothing AndAlso AirMore.CurDevice.DeviceId = dev.DeviceId Then
                AirMore.CurDevice = dev
                Me.dgvDevices.CurrentCell = row.Cells(0)
            End If
        Next
    End Sub

    Private Sub dgvDevices_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDevices.SelectionChanged
        Dim dev As AirDevice = TryCast(Me.dgvDevices.CurrentRow?.Tag, AirDevice)
        ' Rows without a device, such as the group row, and reselecting the current object raise
        ' nothing.
        If dev Is Nothing OrElse dev Is AirMore.CurDevice Then Return
        AirMore.CurDevice = dev
        RaiseEvent DeviceChanged(Me, New AirEventArgs(dev))
    End Sub

    Private Sub Device_IsOnlineChanged(ByVal sender As Object, ByVal e As AirDeviceOnlineStatusArgs)
        ' The status arguments go unchanged to the UI thread before AIRDeviceOnlineStatusChanged
        ' is raised.
        If Me.IsHandleCreated Then Me.BeginInvoke(New Action(Sub() RaiseEvent AIRDeviceOnlineStatusChanged(Me, e)))
    End Sub

    Private Sub btn_Setting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Setting.Click
        Me.GotoSettings()
    End Sub

    ''' <summary>
    ''' Leaving the program asks first; the hint's normal close leaves it.
    ''' </summary>
    Private Sub ShowExitHint()
        ' Only the dialog's NormalClick sets this during ShowDialog; any other way of closing the
        ' hint leaves the program running.
        Dim blnExit As Boolean = False
        Using frm As New frmExitHint()
            AddHandler frm.NormalClick, Sub() blnExit = True
            frm.ShowDialog(Me)
        End Using
        ' Checked after the Using block has disposed the dialog.
        If blnExit Then Me.ExitApp()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.ExitApp()
    End Sub

    Private Sub btnmini_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnmini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMax.Click
        ' Maximized goes back to Normal; Normal or Minimized goes to Maximized.
        Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
    End Sub

    Public Sub GotoAddRSDevice()
        frmAddRSDevice.GetInstance().Show(Me)
    End Sub

    Public Sub GotoEditDevice(ByVal device As AirDevice)
        If device Is Nothing Then Return
        ' The dialog is modal and disposed when the block ends. Any result but OK returns, leaving
        ' the device unchanged.
        Using frm As frmEditDevice = frmEditDevice.GetInstance(device)
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The setters save to the service, and the device list follows its change.
            device.Name = frm.txtName.Text.Trim()
            device.Comment = frm.txtRemark.Text.Trim()
        End Using
    End Sub

    Public Sub GotoRemoteSupport(ByVal device As AirDevice)
        ' Without a selected device nothing opens; the host window itself gets only this window.
        If device Is Nothing Then Return
        Dim frm As New frmRemoteSupportHost(Me)
        frm.Show(Me)
    End Sub

    Public Sub GotoNearby()
        ' Each call opens a new nearby-devices window for the account, owned by this one.
        Dim frm As New frmNearbyDeviceListview(Me.User)
        frm.Show(Me)
    End Sub

    Public Sub GotoDeleteFiles(ByVal device As AirDevice)
        ' Each call opens a new delete window owned by this one.
        Dim frm As New frmPushDeleteStartPush()
        frm.Show(Me)
    End Sub

End Class
