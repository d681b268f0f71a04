''' <summary>
''' The steps of the delete wizard, each in its own window over this one: the target device, the
''' files (frmPushDeleteSetting inside the frmPushDeleteTaskList whose TaskID it sends the list
''' under; the list closes once the device has it), then frmPushDeleteConfirm, which deletes them.
''' </summary>
Partial Class frmPushDeleteStartPush

    Private mDevice As AirDevice
    Private mSetting As frmPushDeleteSetting

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Dim frm As New frmAddPathFromDeviceSelectedDevice()
        AddHandler frm.OnOK, AddressOf Me.SelectDevice_OnOK
        AddHandler frm.OnCancel, Sub(c, args)
                                     frm.Close()
                                     Me.Close()
                                 End Sub
        frm.Show(Me)
    End Sub

    Private Sub SelectDevice_OnOK(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As frmAddPathFromDeviceSelectedDevice = sender
        If frm.SelectedDevice Is Nothing Then Return
        Me.mDevice = frm.SelectedDevice
        AirMore.CurDevice = Me.mDevice
        frm.Close()

        Dim frmList As New frmPushDeleteTaskList(Me.mDevice.DeviceFile) With {.TaskID = DateTime.Now.Ticks.ToString()}
        Me.mSetting = New frmPushDeleteSetting(Nothing) With {.TopLevel = False, .Dock = DockStyle.Bottom}
        frmList.Controls.Add(Me.mSetting)
        Me.mSetting.BringToFront()
        Me.mSetting.Show()
        AddHandler frmList.FormClosed, AddressOf Me.TaskList_FormClosed
        frmList.Show(Me)
    End Sub

    ''' <summary>
    ''' Once the device has the list, the confirmation deletes its files; without files the wizard ends.
    ''' </summary>
    Private Sub TaskList_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        If Me.mSetting.UploadingTasks.Count = 0 Then
            Me.Close()
            Return
        End If
        Dim frm As New frmPushDeleteConfirm(Me.mDevice.DeviceFile, Me.mSetting.UploadingTasks, New List(Of AirDevice) From {Me.mDevice}) With {.PushTaskID = CType(sender, frmPushDeleteTaskList).TaskID}
        AddHandler frm.OnPushSuccess, Sub(c, args) Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        AddHandler frm.OnCancel, Sub(c, args) Me.Close()
        frm.Show(Me)
    End Sub

End Class
