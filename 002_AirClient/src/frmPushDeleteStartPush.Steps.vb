''' <summary>
''' The steps of the delete wizard, each in its own window over this one: the target device, the
''' files (frmPushDeleteSetting inside the frmPushDeleteTaskList whose TaskID it sends the list
''' under; the list closes once the device has it), then frmPushDeleteConfirm, which deletes them
''' while a task list shows the delete's progress.
''' </summary>
Partial Class frmPushDeleteStartPush

    Private mDevice As AirDevice
    Private mSetting As frmPushDeleteSetting
    Private mProgress As frmPushDeleteTaskList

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
        Me.ShowSetting(frmList, Me.mSetting)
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
        AddHandler frm.btnOK.Click, Sub(c, args) Me.ShowProgress(frm.PushTaskID)
        AddHandler frm.OnPushSuccess, Sub(c, args) Me.BeginInvoke(New MethodInvoker(Sub() Me.mProgress.UpdateTask(New FilePushTask With {.Task_ID = frm.PushTaskID, .Status = FilePushTaskStatus.Complete,
            .FileCount = frm.Files.Count, .CurFileIndex = frm.Files.Count, .FileName = frm.Files.Last().Path}, 1)))
        AddHandler frm.OnCancel, Sub(c, args) Me.Close()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' While the device deletes, a task list shows the progress of the delete's task; the device's
    ''' report moves it to all files done. Its Cancel closes it and the wizard.
    ''' </summary>
    Private Sub ShowProgress(ByVal strTaskID As String)
        Me.mProgress = New frmPushDeleteTaskList(Me.mDevice.DeviceFile) With {.TaskID = strTaskID}
        AddHandler Me.mProgress.OnBack, Sub(c, args) Me.mProgress.Close()
        AddHandler Me.mProgress.FormClosed, Sub(c, args) Me.Close()
        Me.mProgress.Show(Me)
        ' Without the settings step inside, the list takes the size of its whole layout, so its Cancel
        ' shows, in the middle of the screen.
        Me.mProgress.ClientSize = New Size(Me.mProgress.pnlTools.Right, Me.mProgress.pnlTools.Bottom)
        Dim rcScreen As Rectangle = Screen.FromControl(Me).WorkingArea
        Me.mProgress.Location = New Point(rcScreen.X + (rcScreen.Width - Me.mProgress.Width) \ 2, rcScreen.Y + (rcScreen.Height - Me.mProgress.Height) \ 2)
    End Sub

End Class
