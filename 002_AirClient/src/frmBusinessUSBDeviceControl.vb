' Lists USB-attached devices in a grid and keeps one device window per device ID in a shared
' dictionary. InitControls subscribes to the USBDeviceHandle events, disposes and replaces the
' shared map, then adds each device already reported by the host. Plug, unplug and state events
' arrive through handlers that use Invoke to move onto this form's UI thread. There, AddDevice or
' RemoveDevice update the map and the grid and raise the shared OnRefreshConnectState event. Each
' new device window is given callbacks that write its connect state back into the grid row for
' that device.
Imports quameVik.Components
Imports quameVik.Android
Imports quameVik.Resources
Imports quameVik.Extension

Public Class frmBusinessUSBDeviceControl
    Inherits AirClient.frmPngBase
    ''' <summary>
    ''' Shared by every instance and keyed by UsbDevice.DeviceId. AddDevice checks ContainsKey, so a
    ''' device ID gets at most one window per map.
    ''' </summary>
    Private Shared mDeviceWindows As New Dictionary(Of String, frmUSBDevice)
    ''' <summary>
    ''' Shared event, so subscribers hear raises from any instance and from the shared
    ''' RefreshConnectState alike.
    ''' </summary>
    Public Shared Event OnRefreshConnectState(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event AllDeviceConnectEnd As EventHandler

    Public Sub New(ByVal device As AirDevice)
        MyBase.New(device)

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub InitControls()
        ' The handlers for the first, third and fourth events check IsHandleCreated and marshal
        ' with Invoke before touching controls.
        AddHandler USBDeviceHandle.UsbDeviceChanged, AddressOf Me.OnUsbChanged
        AddHandler USBDeviceHandle.UsbDriverEvent, AddressOf Me.driver_UsbDriverEventNew
        AddHandler USBDeviceHandle.UsbStateChanged, AddressOf Me.OnUsbStateChanged
        AddHandler USBDeviceHandle.OnAndroidNeedEnableUsbDebug, AddressOf Me.OnAndroidDeviceNeedEnableUsbDebug
        ' Replaces the shared map with an empty one, so the most recently initialized form decides
        ' which device entries exist; the device windows of the old map are disposed first.
        ClearAllWindow()
        mDeviceWindows = New Dictionary(Of String, frmUSBDevice)
        ' Anchoring right and top keeps the close button in the top-right corner when the form
        ' resizes. BringToFront keeps it above controls that overlap it.
        btnclose.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        btnclose.BringToFront()
        ' The host reported the devices plugged in before this window opened; list them now.
        For Each dev As UsbDevice In USBDeviceHandle.GetDevices()
            ' The two-argument overload skips a null device or one whose CanAccess is False before
            ' adding it.
            Me.AddDevice(dev, Me.Device)
        Next
    End Sub

    Protected Overrides Sub SetInterface()
        Me.Text = Me.Language.T("业务操作")
        btnclose.Image = IMGClose
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a modal OK-only message box owned by this form. Using disposes the box once the user
    ''' closes it.
    ''' </summary>
    Private Sub ShowPrivilegesFailureMessage()
        Using frm = New frmCustomMessageBox(Me.Device)
            frm.Owner = Me
            frm.ShowCancelButton = False
            frm.ShowOKButton = True
            frm.lblMessage.Text = Me.Language.T("由于部分Android手机处于拨出电话、通话、耳机占用状态会导致无法打开app监控权限，请解除Android手机自身的占线/耳机已占用状态。")
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Invoke needs a window handle, so a change that arrives before the handle exists is dropped.
    ''' </summary>
    Public Sub OnUsbChanged(sender As Object, e As UsbDeviceEventArgs)
        If Me.IsHandleCreated Then
            Me.Invoke(New EventHandler(Of UsbDeviceEventArgs)(AddressOf OnUsbChangedInvoke), sender, e)
        End If
    End Sub

    ''' <summary>
    ''' ActionState 0 is handled as an arrival and any other value as a removal.
    ''' </summary>
    Public Sub OnUsbChangedInvoke(ByVal sender As Object, ByVal e As UsbDeviceEventArgs)
        If Not e Is Nothing Then
            Dim blnIsExist As Boolean = False
            If mDeviceWindows.Keys.Contains(e.UsbDevice.DeviceId) Then
                blnIsExist = True
            End If
            If e.ActionState = 0 Then
                ' The negated existence flag is passed as the must-add argument, but AddDevice
                ' itself still skips IDs already in the map.
                AddDevice(e.UsbDevice, False, Not blnIsExist, Me.Device)
                RaiseEvent OnRefreshConnectState(Nothing, Nothing)
            Else
                ' A removal also needs the handle, because RemoveDevice edits grid rows.
                If Me.IsHandleCreated Then
                    RemoveDevice(e.UsbDevice)
                    RaiseEvent OnRefreshConnectState(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is updated here directly. Invoke makes OnRefreshConnectState subscribers run on this
    ''' form's UI thread, and they decide what to redraw.
    ''' </summary>
    Public Sub OnUsbStateChanged(ByVal sender As Object, ByVal e As UsbDeviceEventArgs)
        If Me.IsHandleCreated Then
            Me.Invoke(New MethodInvoker(AddressOf RefreshConnectState))
        End If
    End Sub

    Private Sub driver_UsbDriverEventNew(ByVal sender As Object, ByVal e As UsbDriverEventArgs)
    End Sub

    ''' <summary>
    ''' Invoke is synchronous and the dialog is modal, so the thread raising the event waits until
    ''' the user closes the dialog. Events that arrive before the window handle exists are dropped.
    ''' </summary>
    Public Sub OnAndroidDeviceNeedEnableUsbDebug(ByVal sender As Object, ByVal e As AndroidUsbEventArgs)
        If Me.IsHandleCreated Then
            Me.Invoke(New EventHandler(Of AndroidUsbEventArgs)(AddressOf OnAndroidDeviceNeedEnableUsbDebugInvoke), sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The dialog gets the device from the event args, and Using disposes it once the user closes
    ''' it.
    ''' </summary>
    Private Sub OnAndroidDeviceNeedEnableUsbDebugInvoke(sender As Object, e As AndroidUsbEventArgs)
        Using frm = New frmEnableAndroidUsbDebug(Me.Device)
            frm.Owner = Me
            frm.Dev = e.UsbDevice
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shared, so code with no form reference can ask subscribers to refresh. Sender and args are
    ''' both Nothing, so handlers must not rely on them.
    ''' </summary>
    Public Shared Sub RefreshConnectState()
        RaiseEvent OnRefreshConnectState(Nothing, Nothing)
    End Sub

#Region "Device Operations"
    Public Sub AddDevice(ByVal dev As UsbDevice, ByVal device As AirDevice)
        If Not dev Is Nothing AndAlso dev.CanAccess Then
            AddDevice(dev, False, True, device)
        End If
    End Sub

    ''' <summary>
    ''' Returns silently if the map is Nothing, and otherwise creates a window only for an ID not
    ''' yet present. The callbacks and the initial Connecting state go to initDevice before Device
    ''' is set. The map entry and the grid row are written before Show(Me) makes this form the
    ''' owner. Adding ID X twice does nothing the second time, so no second row or window appears.
    ''' </summary>
    Public Sub AddDevice(ByVal dev As UsbDevice, ByVal blnIsConnecting As Boolean, blnMustAdd As Boolean, ByVal device As AirDevice)
        If mDeviceWindows Is Nothing Then
            Return
        End If
        Dim deviceId As String = dev.DeviceId
        If Not mDeviceWindows.ContainsKey(deviceId) Then
            Dim param = New DeviceControlParam()
            param.ConnectEnd = New EventHandler(AddressOf Me.UsbGetDeviceInfo_ConnectEnd)
            param.ConnectStepSuccess = New EventHandler(AddressOf Me.UsbGetDeviceInfo_ConnectStepSuccess)
            param.USBConnectState = USBConnectState.Connecting

            Dim deviceControl = CreateUSBDeviceInstance(device)
            deviceControl.initDevice(param)
            deviceControl.Device = dev
            mDeviceWindows.Add(deviceId, deviceControl)
            Me.SetUsbConnectState(dev, param.USBConnectState)
            deviceControl.Show(Me)
        End If
    End Sub

    Private Sub UsbGetDeviceInfo_ConnectEnd(sender As Object, e As EventArgs)
        Log("Step2: Connect End")
        ' The sender is cast to frmDeviceConnect. Every grid row whose tagged device has that ID
        ' gets IsRecommended set on its column-3 combo cell.
        Dim frm = DirectCast(sender, frmDeviceConnect)
        For Each dr As tbDataGridViewRow In Me.vTabListView1.tbDataGridView1.Rows
            If DirectCast(dr.Tag, UsbDevice).DeviceId = frm.DeviceID Then
                DirectCast(dr.Cells(3), tbDataGridViewComboBoxCell).IsRecommended = True
            End If
        Next
    End Sub

    Private Sub UsbGetDeviceInfo_ConnectStepSuccess(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender must be a frmUSBDevice. Its device and ConnectState are written to the grid
        ' before subscribers are told to refresh, so they see the new text.
        Me.SetUsbConnectState(DirectCast(sender, frmUSBDevice).Device, DirectCast(sender, frmUSBDevice).ConnectState)
        RaiseEvent OnRefreshConnectState(sender, e)
    End Sub

    Public Sub RemoveDevice(ByVal dev As UsbDevice)
        RemoveDevice(dev.DeviceId)
    End Sub

    ''' <summary>
    ''' Disposes the window before dropping its map entry, then deletes at most one matching row.
    ''' Exit For also stops the enumeration right after the row collection changes.
    ''' </summary>
    Public Sub RemoveDevice(ByVal strDeviceID As String)
        If mDeviceWindows.Keys.Contains(strDeviceID) Then
            mDeviceWindows(strDeviceID).Dispose()
            mDeviceWindows.Remove(strDeviceID)
        End If
        For Each dr As tbDataGridViewRow In Me.vTabListView1.tbDataGridView1.Rows
            If DirectCast(dr.Tag, UsbDevice).DeviceId = strDeviceID Then
                Me.vTabListView1.DeleteDeviceRow(dr)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans every row without stopping, so when several rows share the ID the last one wins. Rows
    ''' whose Tag is not a UsbDevice are skipped, and Nothing is returned when none match.
    ''' </summary>
    Private Function GetDataRowByDeviceID(ByVal strDeviceID As String) As tbDataGridViewRow
        Dim dr As tbDataGridViewRow = Nothing
        For Each drTemp As tbDataGridViewRow In Me.vTabListView1.tbDataGridView1.Rows
            Dim device = TryCast(drTemp.Tag, UsbDevice)
            If device IsNot Nothing Then
                If device.DeviceId = strDeviceID Then
                    dr = drTemp
                End If
            End If
        Next
        Return dr
    End Function

    ''' <summary>
    ''' Matches on serial, vendor and product IDs rather than DeviceId, and again keeps the last
    ''' matching row of dataGridViewSync.
    ''' </summary>
    Private Function GetDrvDataRowByDevice(ByVal dev As UsbDevice) As tbDataGridViewRow
        Dim drvOfUsbDevice As tbDataGridViewRow = Nothing
        For Each drv As tbDataGridViewRow In Me.dataGridViewSync.Rows
            Dim usb As UsbDevice = TryCast(drv.Tag, UsbDevice)
            If usb.IDSerial = dev.IDSerial AndAlso usb.IDVendor = dev.IDVendor AndAlso usb.IDProduct = dev.IDProduct Then
                drvOfUsbDevice = drv
            End If
        Next
        Return drvOfUsbDevice
    End Function

    Private Sub SetUsbConnectState(ByVal dev As UsbDevice, ByVal state As USBConnectState)
        ' Grid updates are skipped until the form has a handle.
        If Me.IsHandleCreated Then
            SetUsbConnectState(dev, state, Nothing)
        End If
    End Sub

    Private Sub SetUsbConnectState(ByVal dev As UsbDevice, ByVal state As USBConnectState, ByVal driverArgs As UsbDriverEventArgs)
        ' When no row has the ID, a row tagged with the device is created from its name and serial
        ' and added to dataGridViewSync. Column 2 then gets translated text keyed by the enum
        ' name: Connecting looks up "USBConnectState.Connecting".
        Dim dr As tbDataGridViewRow = Me.GetDataRowByDeviceID(dev.DeviceId)
        If dr Is Nothing Then
            dr = New tbDataGridViewRow() With {.Tag = dev}
            dr.CreateCells(Me.dataGridViewSync, dev.Name, dev.IDSerial)
            Me.dataGridViewSync.Rows.Add(dr)
        End If
        dr.Cells(2).Value = Me.Language.T("USBConnectState." & state.ToString())
    End Sub
#End Region

#Region "Driver"
    ''' <summary>
    ''' Passes the args to the driver handler with a Nothing sender, then starts the helper's
    ''' background work.
    ''' </summary>
    Public Sub OnDoDriverDownloadInstall(ByVal e As UsbDriverEventArgs)
        Me.driver_UsbDriverEventNew(Nothing, e)
        USBDriverDownloadHelper.DoBackgroundWork()
    End Sub

    Private Sub HdbInstall(ByVal e As UsbDriverEventArgs)
    End Sub

    Public Sub ShowProgress(ByVal args As UsbDriverEventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' Disposes each non-null window in the current map but leaves the entries in place.
    ''' InitControls replaces the map right after calling this.
    ''' </summary>
    Public Shared Sub ClearAllWindow()
        For Each frmUsb As frmUSBDevice In mDeviceWindows.Values
            If frmUsb IsNot Nothing Then
                frmUsb.Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disposes the device windows through the shared method and leaves the map object as it is.
    ''' </summary>
    Private Sub frmBusinessUSB_FormClosed(ByVal sender As Object, ByVal e As EventArgs)
        frmBusinessUSBDeviceControl.ClearAllWindow()
    End Sub

End Class
