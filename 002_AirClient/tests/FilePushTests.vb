''' <summary>
''' The path dialogs, the target-device dialog, deleting files on a device through the
''' delete wizard, and the push task list, over a DeviceHost data folder of their own.
''' </summary>
<Collection("DeviceHost")>
Public Class FilePushTests
    Implements IDisposable

    ''' <summary>
    ''' A folder of the test's own under the temp directory with a GUID suffix, so parallel or
    ''' repeated runs do not share devices; Dispose removes it.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "filepush" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mSocket As New AirSocket()
    Private ReadOnly mFrmMain As frmMain

    Public Sub New()
        ' Set before the devices are written and the socket connects, so the connection reads d1
        ' and d2 from this folder.
        DeviceHost.Host.DataFolder = Me.mStrFolder
        ' Two online devices with distinct remarks, which the search test uses: Phone/office and
        ' Tablet/home; each gets an empty storage folder.
        Me.AddDevice("d1", "Phone", "office")
        Me.AddDevice("d2", "Tablet", "home")
        Me.mSocket.Connect()
        Me.mFrmMain = New frmMain(Me.mSocket)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every leftover window of these base types is closed; the list is built first because
        ' disposing changes Application.OpenForms.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f Is frmAirBase OrElse TypeOf f Is frmFilePushBase OrElse TypeOf f Is tbMessageBox).ToList()
            frm.Dispose()
        Next
        ' AppContext.Mainform is cleared only when it still refers to this test's main window, so
        ' later tests do not see a disposed form.
        If AppContext.Mainform Is Me.mFrmMain Then AppContext.Mainform = Nothing
        Me.mFrmMain.Dispose()
        Me.mSocket.Close()
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    Private Sub AddDevice(ByVal strId As String, ByVal strName As String, ByVal strRemark As String)
        Dim strDir As String = Path.Combine(Me.mStrFolder, "devices", strId)
        Directory.CreateDirectory(Path.Combine(strDir, "storage"))
        File.WriteAllText(Path.Combine(strDir, "device.txt"), "name=" & strName & vbLf & "remark=" & strRemark & vbLf & "online=true" & vbLf & "user=local")
    End Sub

    ''' <summary>
    ''' Maps a relative path into d1's storage folder and creates its parent folders but not the
    ''' file, so it serves both to write seed files and to check whether one still exists; e.g.
    ''' "DCIM/sub/b.jpg" creates storage/DCIM/sub.
    ''' </summary>
    Private Function Storage(ByVal strPath As String) As String
        Dim strFile As String = Path.Combine(Me.mStrFolder, "devices", "d1", "storage", strPath)
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        Return strFile
    End Function

    Private Function Device(ByVal strId As String) As AirDevice
        ' First throws when no device of the connected user has that id.
        Return Me.mSocket.User.Devices.First(Function(d) d.DeviceId = strId)
    End Function

    ''' <summary>A control by name, or a field or property (designer fields are properties) by name.</summary>
    Private Shared Function Part(Of T)(ByVal obj As Object, ByVal strName As String) As T
        ' Search order: child controls by name at any depth (only when obj is a Control), then a
        ' property, then a field, from the object's own type up through its base types;
        ' DeclaredOnly limits each lookup to one type, which is how private members of base types
        ' are reached. ArgumentException with the name means nothing matched.
        Dim frm As Control = TryCast(obj, Control)
        Dim found As Control() = If(frm Is Nothing, New Control() {}, frm.Controls.Find(strName, True))
        ' Converted through Object because T has no constraint that allows a direct conversion
        ' from Control.
        If found.Length > 0 Then Return CType(CObj(found(0)), T)
        Dim tp As Type = obj.GetType()
        While tp IsNot Nothing
            Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly
            Dim prop As PropertyInfo = tp.GetProperty(strName, flags)
            ' The property is tried before the field, since designer WithEvents fields sit behind
            ' a property of the same name.
            If prop IsNot Nothing Then Return CType(prop.GetValue(obj, Nothing), T)
            Dim fld As FieldInfo = tp.GetField(strName, flags)
            If fld IsNot Nothing Then Return CType(fld.GetValue(obj), T)
            tp = tp.BaseType
        End While
        Throw New ArgumentException(strName)
    End Function

    Private Shared Function OpenForm(Of T As Form)() As T
        ' OpenForms lists forms in the order they opened, so LastOrDefault gives the newest form
        ' of type T, or Nothing when none is open.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>Runs the action on the next window of type T once it shows (a modal one included).</summary>
    Private Shared Function OnNextWindow(Of T As Form)(ByVal action As Action(Of T)) As Timer
        ' Unlike a one-shot timer, it polls every 50 ms until a form of type T is open and
        ' visible, then stops and runs the action once. It is returned so a caller can stop it
        ' when the window never appears.
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As T = OpenForm(Of T)()
                                 ' A form that is open but not yet shown is skipped, so the action
                                 ' does not run before the window shows.
                                 If frm Is Nothing OrElse Not frm.Visible Then Return
                                 tmr.Stop()
                                 action(frm)
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Private Shared Function Rows(ByVal frm As frmPushFileTaskList) As List(Of DataGridViewRow)
        Return Part(Of DataGridView)(frm, "tbDataGridViewEx1").Rows.Cast(Of DataGridViewRow)().ToList()
    End Function

    <Fact>
    Public Sub PathDialogDropsBlankLinesAndGivesEveryPathTheFolderFlagAndScope()
        Dim frm As New frmAddPathFromText()
        frm.Show()
        ' Spaces around "/DCIM", an empty line, a line of spaces and a trailing line break; only
        ' the two trimmed paths may remain.
        Part(Of TextBox)(frm, "txtPath").Text = " /DCIM " & vbCrLf & vbCrLf & "   " & vbCrLf & "Music" & vbCrLf
        Part(Of RadioButton)(frm, "rdbRecursive").Checked = True
        ' Paths is read after each change, so it follows the current text and options, not a
        ' snapshot.
        Assert.Equal({"/DCIM", "Music"}, frm.Paths.Select(Function(p) p.Path).ToArray())
        Assert.True(frm.Paths.All(Function(p) p.IsDirectory AndAlso p.PathType = SystemFilePathType.Recursive))

        Part(Of CheckBox)(frm, "chkIsDir").Checked = False
        Part(Of RadioButton)(frm, "rdbCurrent").Checked = True
        Assert.True(frm.Paths.All(Function(p) Not p.IsDirectory AndAlso p.PathType = SystemFilePathType.Current))
        ' Text with only blank lines gives an empty list, not a blank path.
        Part(Of TextBox)(frm, "txtPath").Text = vbCrLf & "  "
        Assert.Empty(frm.Paths)

        Dim lstRaised As New List(Of String)
        AddHandler frm.OnOK, Sub(c, e) lstRaised.Add("ok")
        AddHandler frm.OnCancel, Sub(c, e) lstRaised.Add("cancel")
        AddHandler frm.OnAddFromDevice, Sub(c, e) lstRaised.Add("device")
        AddHandler frm.OnAddFromTask, Sub(c, e) lstRaised.Add("task")
        ' Each button raises exactly its own event, one per click, in click order.
        For Each strButton As String In {"btnOK", "btnCancel", "btnFromDevice", "btnFromTask"}
            Part(Of Button)(frm, strButton).PerformClick()
        Next
        Assert.Equal({"ok", "cancel", "device", "task"}, lstRaised.ToArray())

        ' The connecting dialog: its buttons raise its events, its step guide marks the steps done.
        Dim frmConnect As New frmAddPathFromDeviceConnecting(Nothing, Me.Device("d1"))
        frmConnect.Show()
        AddHandler frmConnect.OnOK, Sub(c, e) lstRaised.Add("connect ok")
        AddHandler frmConnect.OnCancel, Sub(c, e) lstRaised.Add("connect cancel")
        Part(Of Button)(frmConnect, "btnOK").PerformClick()
        Part(Of Button)(frmConnect, "btnCancel").PerformClick()
        ' Skip(4) passes over the four entries from the text dialog.
        Assert.Equal({"connect ok", "connect cancel"}, lstRaised.Skip(4).ToArray())
        ' The same list object, so paths the step guide fills are the ones the dialog returns.
        Assert.Same(Part(Of ucPushFileStep)(frmConnect, "UcPushFileStep1").Paths, frmConnect.Paths)
        Dim ucStep As ucPushFileStep = Part(Of ucPushFileStep)(frmConnect, "UcPushFileStep1")
        ' The step labels show the given text with a fixed dotted prefix, as the next assertion
        ' expects.
        ucStep.SetStepText("Step1", "Step2", "Step3")
        ' At step 2 that step's label takes the colour 51,51,51 and step 3 does not.
        ucStep.Step = 2
        Assert.Equal("AirDroid.Files.PushFile.Step1", Part(Of Label)(ucStep, "lblStep1").Text)
        Assert.Equal(Color.FromArgb(51, 51, 51).ToArgb(), Part(Of Label)(ucStep, "lblStep2").ForeColor.ToArgb())
        Assert.NotEqual(Color.FromArgb(51, 51, 51).ToArgb(), Part(Of Label)(ucStep, "lblStep3").ForeColor.ToArgb())
    End Sub

    <Fact>
    Public Sub TargetDeviceDialogFiltersBySearchTextAndReturnsTheChosenDevice()
        Dim frm As New frmAddPathFromDeviceSelectedDevice()
        frm.Show()
        Dim lvw As ObjectListView = Part(Of ObjectListView)(frm, "lvw")
        ' Names are sorted before joining, so the list's own order does not matter.
        Dim names As Func(Of String) = Function() String.Join(",", lvw.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(s) s))
        Assert.Equal("Phone,Tablet", names())
        Assert.False(Part(Of Control)(frm, "pnlEmpty").Visible)

        Dim txtSearch As Control = Part(Of Control)(frm, "txtSearch")
        ' "tab" matches "Tablet" regardless of case.
        txtSearch.Text = "tab"
        Assert.Equal("Tablet", names())
        ' The remark column is searched too, in any case.
        txtSearch.Text = "OFFICE"
        Assert.Equal("Phone", names())
        txtSearch.Text = ""
        Assert.Equal("Phone,Tablet", names())

        Dim devChosen As AirDevice = Nothing
        ' SelectedDevice is read inside the OnOK handler, while the dialog still holds the choice.
        AddHandler frm.OnOK, Sub(c, e) devChosen = frm.SelectedDevice
        lvw.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Tablet").Selected = True
        Part(Of Button)(frm, "btnOK").PerformClick()
        Assert.Equal("d2", devChosen.DeviceId)
    End Sub

    <Fact>
    Public Sub DeleteWizardSendsTheTaskListAndDeletesExactlyTheChosenFiles()
        ' Two files directly in DCIM and Music, one a level deeper in DCIM/sub and one at the
        ' root; only the first two may go.
        For Each strFile As String In {"DCIM/a.jpg", "DCIM/sub/b.jpg", "Music/c.mp3", "keep.txt"}
            File.WriteAllText(Me.Storage(strFile), "x")
        Next
        Dim frmWizard As New frmPushDeleteStartPush()
        frmWizard.Show()
        ' The wizard opens the target-device dialog itself, after showing.
        Assert.True(WaitFor(Function() OpenForm(Of frmAddPathFromDeviceSelectedDevice)() IsNot Nothing))
        Dim frmDevice As frmAddPathFromDeviceSelectedDevice = OpenForm(Of frmAddPathFromDeviceSelectedDevice)()
        Part(Of ObjectListView)(frmDevice, "lvw").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Phone").Selected = True
        Part(Of Button)(frmDevice, "btnOK").PerformClick()

        Dim frmList As frmPushDeleteTaskList = OpenForm(Of frmPushDeleteTaskList)()
        ' The settings are a form hosted as a child control of the task list; Single asserts there
        ' is exactly one.
        Dim frmSetting As frmPushDeleteSetting = frmList.Controls.OfType(Of frmPushDeleteSetting)().Single()
        ' Pending window messages are handled so the hosted settings are shown before their
        ' buttons are pressed.
        Application.DoEvents()
        ' Folder flag on, only the folders' own files: DCIM/sub stays.
        OnNextWindow(Of frmAddPathFromText)(Sub(frm)
                                                 Part(Of TextBox)(frm, "txtPath").Text = "DCIM" & vbCrLf & vbCrLf & "Music"
                                                 Part(Of Button)(frm, "btnOK").PerformClick()
                                             End Sub)
        Part(Of Button)(frmSetting, "btnAddFiles").PerformClick()
        Dim dgv As DataGridView = Part(Of DataGridView)(frmSetting, "dgvTask")
        Assert.Equal({"DCIM", "Music"}, dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())

        ' OK writes the task under devices/d1/tasks, named by TaskID, and replaces the list window
        ' with the confirm window.
        Part(Of Button)(frmSetting, "btnOK").PerformClick()
        Assert.True(WaitFor(Function() OpenForm(Of frmPushDeleteConfirm)() IsNot Nothing))
        Assert.True(frmList.IsDisposed)
        Dim strTask As String = File.ReadAllText(Path.Combine(Me.mStrFolder, "devices", "d1", "tasks", frmList.TaskID & ".txt"))
        ' Each path ends with Environment.NewLine after a header that ends in a line feed.
        Assert.EndsWith(vbLf & "DCIM" & Environment.NewLine & "Music" & Environment.NewLine, strTask)

        Dim frmConfirm As frmPushDeleteConfirm = OpenForm(Of frmPushDeleteConfirm)()
        Application.DoEvents()
        ' Two paths pushed to the device named Phone.
        Assert.Equal("Push 2 to Phone(1)", Part(Of Control)(frmConfirm, "lblTitle").Text)
        Dim blnSuccess As Boolean
        AddHandler frmConfirm.OnPushSuccess, Sub(c, e) blnSuccess = True
        Part(Of Button)(frmConfirm, "btnOK").PerformClick()
        Assert.True(Part(Of Control)(frmConfirm, "pnlUploading").Visible)
        ' The progress list shows the delete's own task, and all its files once the device reports back.
        Dim frmProgress As frmPushDeleteTaskList = OpenForm(Of frmPushDeleteTaskList)()
        ' The progress list shows the same task the settings wrote.
        Assert.Equal(frmList.TaskID, frmProgress.TaskID)
        ' "Deleting 2/2" appears once the device reports both paths done.
        Assert.True(WaitFor(Function() blnSuccess AndAlso Part(Of Control)(frmProgress, "lblTitle").Text = "Deleting 2/2"))
        Part(Of Button)(frmProgress, "btnBack").PerformClick()
        Assert.True(WaitFor(Function() frmWizard.IsDisposed))
        ' Only the folders' own files are deleted: b.jpg in DCIM/sub and keep.txt at the root
        ' stay.
        Assert.False(File.Exists(Me.Storage("DCIM/a.jpg")))
        Assert.False(File.Exists(Me.Storage("Music/c.mp3")))
        Assert.True(File.Exists(Me.Storage("DCIM/sub/b.jpg")))
        Assert.True(File.Exists(Me.Storage("keep.txt")))
    End Sub

    <Fact>
    Public Sub AddTaskPushesTheLocalFilesAndTheListShowsTheTaskCancelClosesIt()
        ' Inside the test folder, so Dispose removes the local files too.
        Dim strLocal As String = Path.Combine(Me.mStrFolder, "local")
        Directory.CreateDirectory(strLocal)
        File.WriteAllText(Path.Combine(strLocal, "one.txt"), "1")
        File.WriteAllText(Path.Combine(strLocal, "two.txt"), "2")
        ' Opens d1's push task list, which starts empty.
        Me.mFrmMain.GotoFileTransfer(Me.Device("d1"))
        Dim frmList As frmPushFileTaskList = OpenForm(Of frmPushFileTaskList)()
        Assert.Empty(Rows(frmList))

        Part(Of Button)(frmList, "btnAddTask").PerformClick()
        Dim frmWizard As frmPushFileStartPush = OpenForm(Of frmPushFileStartPush)()
        Dim frmSetting As frmPushFileSetting = frmWizard.Controls.OfType(Of frmPushFileSetting)().Single()
        OnNextWindow(Of frmAddPathFromText)(Sub(frm)
                                                 Part(Of TextBox)(frm, "txtPath").Text = Path.Combine(strLocal, "one.txt") & vbCrLf & Path.Combine(strLocal, "two.txt")
                                                 Part(Of Button)(frm, "btnOK").PerformClick()
                                             End Sub)
        Part(Of Button)(frmSetting, "btnAddFiles").PerformClick()
        Part(Of Button)(frmSetting, "btnOK").PerformClick()
        ' Finishing the wizard closes it and adds one row for the new task.
        Assert.True(WaitFor(Function() frmWizard.IsDisposed AndAlso Rows(frmList).Count = 1))
        ' FileCount holds the two pushed files, and each lands at the root of d1's storage with
        ' its content.
        Assert.Equal("2", Rows(frmList)(0).Cells("FileCount").Value.ToString())
        Assert.Equal("1", File.ReadAllText(Me.Storage("one.txt")))
        Assert.Equal("2", File.ReadAllText(Me.Storage("two.txt")))

        Part(Of Button)(frmList, "btnBack").PerformClick()
        Assert.True(frmList.IsDisposed)
    End Sub

    <Fact>
    Public Sub FromDeviceAndFromTaskAddThePathsTheyGiveToTheList()
        ' Task t1 carries the paths "/a" and "/b" that the From task step should add.
        DeviceHost.Host.AddTaskList("d1", "t1", "FilePush", New List(Of String) From {"/a", "/b"})
        ' The setting form takes no device, so the current device is set before it is built.
        AirMore.CurDevice = Me.Device("d1")
        Dim frmSetting As New frmPushFileSetting()
        frmSetting.Show()
        ' The device answers the connecting guide with the paths picked on it; a task is chosen by double-click.
        OnNextWindow(Of frmAddPathFromText)(Sub(frm)
                                                 ' Writing the file named "picked" is the device's
                                                 ' answer; the connecting guide checks for it once a
                                                 ' second and returns the two paths it lists.
                                                 OnNextWindow(Of frmAddPathFromDeviceConnecting)(Sub(c) File.WriteAllText(Path.Combine(Me.mStrFolder, "devices", "d1", "picked"), "/DCIM/x.jpg" & vbLf & "/Music" & vbLf))
                                                 ' The connecting dialog is modal, so this click
                                                 ' returns after the picked paths are handed back.
                                                 Part(Of Button)(frm, "btnFromDevice").PerformClick()
                                                 ' A double-click on column 1 of row 0 chooses the
                                                 ' first task, t1.
                                                 OnNextWindow(Of frmPushFileTaskList)(Sub(c) Raise(Part(Of DataGridView)(c, "tbDataGridViewEx1"), "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0)))
                                                 Part(Of Button)(frm, "btnFromTask").PerformClick()
                                                 ' Cancel on the text dialog keeps the paths already
                                                 ' added from the device and the task.
                                                 Part(Of Button)(frm, "btnCancel").PerformClick()
                                             End Sub)
        Part(Of Button)(frmSetting, "btnAddFiles").PerformClick()
        Dim dgv As DataGridView = Part(Of DataGridView)(frmSetting, "dgvTask")
        ' Device paths come first, then the task's, in the order the steps ran.
        Assert.Equal({"/DCIM/x.jpg", "/Music", "/a", "/b"}, dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
    End Sub

    <Fact>
    Public Sub TaskListPagesSelectsAllAndAsksBeforeDeletingAnUnfinishedTask()
        ' Nine tasks t1 to t9, each with the single path "/f" plus its number.
        For i As Integer = 1 To 9
            DeviceHost.Host.AddTaskList("d1", "t" & i, "FilePush", New List(Of String) From {"/f" & i})
        Next
        Dim strRunning As String = Path.Combine(Me.mStrFolder, "devices", "d1", "tasks", "t9.txt")
        ' Rewriting the status line makes t9 the only unfinished task.
        File.WriteAllText(strRunning, File.ReadAllText(strRunning).Replace("status=Complete", "status=Running"))

        Dim frm As New frmPushFileTaskList(Me.Device("d1").DeviceFile)
        Dim intAddTask As Integer
        AddHandler frm.OnAddTask, Sub(c, e) intAddTask += 1
        frm.Show()
        Dim pager As ucPageControl = Part(Of ucPageControl)(frm, "ucPageControl")
        Dim ids As Func(Of String()) = Function() Rows(frm).Select(Function(r) CType(r.Tag, FilePushTask).Task_ID).ToArray()
        ' Nine tasks give two pages with seven rows on the first.
        Assert.Equal(2, pager.TotalPageCount)
        Dim lstIds As New List(Of String)(ids())
        Assert.Equal(7, lstIds.Count)
        ' TaskRemark shows the task's path: "t3" becomes "/f3" by dropping the leading "t".
        Assert.True(Rows(frm).All(Function(r) CStr(r.Cells("TaskRemark").Value) = "/f" & CType(r.Tag, FilePushTask).Task_ID.Substring(1)))
        pager.GotoPage(2)
        lstIds.AddRange(ids())
        ' Nine distinct ids over both pages: the pages neither overlap nor miss a task.
        Assert.Equal(9, lstIds.Distinct().Count())

        Dim chkAll As CheckBox = Part(Of CheckBox)(frm, "chkSelectAll")
        chkAll.Checked = True
        ' Select all ticks column 0 on every row of the current page.
        Assert.True(Rows(frm).All(Function(r) CBool(r.Cells(0).Value)))
        chkAll.Checked = False
        ' t9 may be on either page, so the test moves to page 1 when the current page lacks it.
        If Not ids().Contains("t9") Then pager.GotoPage(1)
        Dim rowRunning As DataGridViewRow = Rows(frm).First(Function(r) CType(r.Tag, FilePushTask).Task_ID = "t9")
        Assert.Equal("Running", rowRunning.Cells("ciStatus").Value)

        ' The running task: the question comes first; No keeps it, Yes deletes it.
        rowRunning.Cells(0).Value = True
        ' The question is modal, so its answer is queued before the click; setting DialogResult
        ' closes the box with that result.
        OnNextWindow(Of tbMessageBox)(Sub(box) box.DialogResult = DialogResult.No)
        Part(Of Button)(frm, "btnDeleteTask").PerformClick()
        Assert.True(File.Exists(strRunning))
        OnNextWindow(Of tbMessageBox)(Sub(box) box.DialogResult = DialogResult.Yes)
        Part(Of Button)(frm, "btnDeleteTask").PerformClick()
        Assert.True(WaitFor(Function() Not File.Exists(strRunning) AndAlso Not ids().Contains("t9")))

        ' Complete tasks go without a question.
        Dim blnAsked As Boolean
        ' Kept so it can be stopped, since no box should appear and it would otherwise keep
        ' polling.
        Dim tmr As Timer = OnNextWindow(Of tbMessageBox)(Sub(box)
                                                             blnAsked = True
                                                             box.DialogResult = DialogResult.No
                                                         End Sub)
        pager.GotoPage(1)
        Rows(frm)(0).Cells(0).Value = True
        Part(Of Button)(frm, "btnDeleteTask").PerformClick()
        ' After t9 and one complete task go, seven tasks remain: one page of seven rows.
        Assert.True(WaitFor(Function() pager.TotalPageCount = 1 AndAlso Rows(frm).Count = 7))
        tmr.Stop()
        Assert.False(blnAsked)

        ' Refresh reads the device's task lists again.
        DeviceHost.Host.AddTaskList("d1", "t10", "FilePush", New List(Of String) From {"/f10"})
        ' Refresh reads the tasks again; t10 makes eight, which needs a second page.
        Part(Of Button)(frm, "btnRefresh").PerformClick()
        Assert.Equal(2, pager.TotalPageCount)
        Part(Of Button)(frm, "btnAddTask").PerformClick()
        ' btnAddTask raises OnAddTask exactly once per click.
        Assert.Equal(1, intAddTask)
    End Sub

End Class
