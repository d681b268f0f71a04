Partial Class frmBusinessUSBDeviceControl

    ''' <summary>
    ''' The list of plugged-in USB devices, one row per device with the UsbDevice as Tag.
    ''' </summary>
    Friend WithEvents vTabListView1 As New vTabListView() With {.Dock = DockStyle.Fill}

    ''' <summary>
    ''' The grid whose rows follow the USB devices.
    ''' </summary>
    Private ReadOnly Property dataGridViewSync As tbDataGridView
        Get
            Return Me.vTabListView1.tbDataGridView1
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Me.pnlMain.Controls.Add(Me.vTabListView1)
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' A closed window takes no more USB notifications, and its device windows are disposed.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler USBDeviceHandle.UsbDeviceChanged, AddressOf Me.OnUsbChanged
        RemoveHandler USBDeviceHandle.UsbDriverEvent, AddressOf Me.driver_UsbDriverEventNew
        RemoveHandler USBDeviceHandle.UsbStateChanged, AddressOf Me.OnUsbStateChanged
        RemoveHandler USBDeviceHandle.OnAndroidNeedEnableUsbDebug, AddressOf Me.OnAndroidDeviceNeedEnableUsbDebug
        Me.frmBusinessUSB_FormClosed(Me, e)
        MyBase.OnFormClosed(e)
    End Sub

    Private Function CreateUSBDeviceInstance(ByVal device As AirDevice) As frmUSBDevice
        Return New frmDeviceConnect(device)
    End Function

End Class
