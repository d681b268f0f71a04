''' <summary>
''' The USB window over the DeviceHost's usb/ files, the connection windows and the guides.
''' </summary>
<Collection("DeviceHost")>
Public Class UsbTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, a GUID in "N" form with no hyphens, so usb
    ''' files from one test never reach another.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "usb" & Guid.NewGuid().ToString("N"))
    Private mFrm As frmBusinessUSBDeviceControl

    ''' <summary>
    ''' The data folder is set and its usb subfolder created before Start, so the host starts on
    ''' this test's empty folder.
    ''' </summary>
    Public Sub New()
        DeviceHost.Host.DataFolder = Me.mStrFolder
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "usb"))
        DeviceHost.Host.Start()
    End Sub

    ''' <summary>
    ''' Closes the USB window, then disposes any leftover how-to and connect windows, then deletes
    ''' the folder with its device files. ToList takes a copy first, because disposing a form
    ''' removes it from OpenForms while the loop walks it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Me.mFrm IsNot Nothing Then Me.mFrm.Close()
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f Is frmUSBHowAuthorization OrElse TypeOf f Is frmDeviceConnect).ToList()
            frm.Dispose()
        Next
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    ''' <summary>
    ''' Writes one device file named by the id, with vbLf between lines. For example, Plug("p1",
    ''' "access=false") writes "name=Phone p1", "serial=Sp1" and "access=false". Plugging the same
    ''' id again overwrites the file, which is how a test changes a device's keys.
    ''' </summary>
    Private Sub Plug(ByVal strId As String, ByVal strKeys As String)
        File.WriteAllText(Path.Combine(Me.mStrFolder, "usb", strId), "name=Phone " & strId & vbLf & "serial=S" & strId & vbLf & strKeys)
    End Sub

    ''' <summary>
    ''' Keeping the form in mFrm lets Dispose close it even when an assertion fails midway.
    ''' </summary>
    Private Function OpenUsbWindow() As frmBusinessUSBDeviceControl
        Me.mFrm = New frmBusinessUSBDeviceControl(Nothing)
        Me.mFrm.Show()
        Return Me.mFrm
    End Function

    Private Shared Function Windows() As List(Of frmDeviceConnect)
        Return Application.OpenForms.OfType(Of frmDeviceConnect)().ToList()
    End Function

    ''' <summary>
    ''' Adds up the matching lines in every file under Logs, or returns 0 when there is no Logs
    ''' folder. Tests compare counts before and after an action, so lines from earlier runs do not
    ''' matter.
    ''' </summary>
    Private Shared Function LogCount(ByVal strText As String) As Integer
        Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs")
        If Not Directory.Exists(strFolder) Then Return 0
        Return Directory.GetFiles(strFolder).Sum(Function(f) File.ReadAllLines(f).Count(Function(l) l.Contains(strText)))
    End Function

    <Fact>
    Public Sub PluggedDeviceGetsOneWindowAndRowAndUnplugRemovesThem()
        ' One plugged device must give exactly one grid row and one connect window. That window is
        ' owned by the USB window and shows the connecting panel, with "Connecting" in the status
        ' column.
        Dim frm = Me.OpenUsbWindow()
        Dim grid As DataGridView = Find(Of DataGridView)(frm)
        Me.Plug("p1", "access=false")
        Assert.True(WaitFor(Function() grid.Rows.Count = 1 AndAlso Windows().Count = 1))
        Dim win As frmDeviceConnect = Windows()(0)
        Assert.Equal("p1", win.DeviceID)
        Assert.Same(frm, win.Owner)
        Assert.True(WaitFor(Function() win.Visible AndAlso Find(Of frmUSBConnecting)(win).Visible))
        Assert.Equal("Phone p1", grid.Rows(0).Cells(0).Value)
        Assert.Equal("Connecting", grid.Rows(0).Cells(2).Value)

        ' A second event for a device already listed must add neither a row nor a window.
        frm.OnUsbChangedInvoke(Nothing, New UsbDeviceEventArgs With {.UsbDevice = win.Device, .ActionState = 0})
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal(1, Windows().Count)

        ' Removing the file counts as an unplug: the row goes and the connect window is disposed.
        File.Delete(Path.Combine(Me.mStrFolder, "usb", "p1"))
        Assert.True(WaitFor(Function() grid.Rows.Count = 0 AndAlso win.IsDisposed))

        ' A closed USB window takes no more USB events (an Invoke on it would end the host's thread).
        Dim exUnhandled As Object = Nothing
        Dim hdl As UnhandledExceptionEventHandler = Sub(s, e) exUnhandled = e.ExceptionObject
        AddHandler AppDomain.CurrentDomain.UnhandledException, hdl
        frm.Close()
        Me.Plug("p2", "debug=false")
        ' The wait's result is ignored because the expected outcome is that neither thing happens,
        ' so the wait simply runs its full 2.5 seconds before the asserts.
        WaitFor(Function() exUnhandled IsNot Nothing OrElse Windows().Count > 0, 2.5)
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, hdl
        Assert.Null(exUnhandled)
        Assert.Empty(Windows())
    End Sub

    <Fact>
    Public Sub CancelledWaitShowsTheFailGuideUntilThePhoneAllowsThenTheWindowHides()
        Dim frm = Me.OpenUsbWindow()
        Dim grid As DataGridView = Find(Of DataGridView)(frm)
        Me.Plug("c1", "access=false")
        Assert.True(WaitFor(Function() Windows().Count = 1 AndAlso Find(Of frmUSBConnecting)(Windows()(0)).Visible))
        Dim win As frmDeviceConnect = Windows()(0)
        Dim guide As frmUSBConnectFailGuide = Find(Of frmUSBConnectFailGuide)(win)
        ' The connecting panel's button named btnRetryConnect cancels the wait here. It brings up
        ' the fail guide and sets the status to "Not allowed".
        Find(Of Button)(Find(Of frmUSBConnecting)(win), "btnRetryConnect").PerformClick()
        Assert.True(guide.Visible)
        Assert.Equal("Not allowed", grid.Rows(0).Cells(2).Value)

        ' A refresh keeps the cancelled wait; Retry waits for the phone again.
        frmBusinessUSBDeviceControl.RefreshConnectState()
        Assert.Equal(USBConnectState.Unauthorized, win.ConnectState)
        Find(Of Button)(guide, "btnRetryConnect").PerformClick()
        Assert.Equal(USBConnectState.Connecting, win.ConnectState)

        ' Rewriting the same file with access=true lets the waiting window move on to
        ' StartedStatus. After that the row reads "Connected", its combo cell is marked
        ' recommended, and the window hides.
        Me.Plug("c1", "access=true")
        Assert.True(WaitFor(Function() win.ConnectState = USBConnectState.StartedStatus))
        Assert.Equal("Connected", grid.Rows(0).Cells(2).Value)
        Assert.True(DirectCast(grid.Rows(0).Cells(3), tbDataGridViewComboBoxCell).IsRecommended)
        Assert.False(win.Visible)
    End Sub

    <Fact>
    Public Sub DeviceWithUsbDebuggingOffOpensTheEnableDialogAndTheFailGuide()
        Dim frm = Me.OpenUsbWindow()
        Dim strSeen As String = Nothing
        ' The timer ticks on the message loop that WaitFor pumps. It records the enable dialog's
        ' device id and whether frm owns it, then closes the dialog. The Boolean joins as "True",
        ' giving "d1|True".
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.OfType(Of frmEnableAndroidUsbDebug)().FirstOrDefault()
                                 If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                 strSeen = dlg.Dev.DeviceId & "|" & Object.ReferenceEquals(dlg.Owner, frm)
                                 dlg.Close()
                             End Sub
        tmr.Start()
        Me.Plug("d1", "debug=false")
        Assert.True(WaitFor(Function() strSeen IsNot Nothing))
        tmr.Dispose()
        Assert.Equal("d1|True", strSeen)
        Dim win As frmDeviceConnect = Windows()(0)
        Assert.True(WaitFor(Function() Find(Of frmUSBConnectFailGuide)(win).Visible))
        Assert.Equal(USBConnectState.NeedEnableUSBDebug, win.ConnectState)
        ' A window whose handle does not exist yet drops the event.
        Using frmNew As New frmBusinessUSBDeviceControl(Nothing)
            frmNew.OnAndroidDeviceNeedEnableUsbDebug(Nothing, New AndroidUsbEventArgs())
        End Using
    End Sub

    <Fact>
    Public Sub FailGuideShowsItsTextsLinksRaiseAndLogPictureOpensHowTo()
        ' The guide is built straight from a device record, with no connect window around it.
        Dim guide As New frmUSBConnectFailGuide(New UsbDevice(New DeviceHost.DeviceRecord With {.Id = "g"}))
        Assert.Equal("AirClient could not connect by USB.", Find(Of Label)(guide, "lblTitle").Text)
        Assert.Equal("4. Doesn't work? Let us know.", Find(Of Label)(guide, "lblConnectFailureHint4").Text)
        Dim strRaised As String = ""
        AddHandler guide.OpenUSBDebug, Sub() strRaised &= "open;"
        AddHandler guide.FeedBack, Sub() strRaised &= "feedback;"
        Dim intOpenLogs As Integer = LogCount("Operation: Click_HowToOpenUSB")
        Dim intFeedbackLogs As Integer = LogCount("Operation: Click_FeedBack")
        ' Links are clicked through the protected OnLinkClicked, hint 3 before hint 4. That order
        ' gives "open;feedback;" and one new log line for each click.
        For Each strName As String In {"lblConnectFailureHint3", "lblConnectFailureHint4"}
            Dim lnk As LinkLabel = Find(Of LinkLabel)(guide, strName)
            Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
        Next
        Assert.Equal("open;feedback;", strRaised)
        Assert.Equal(intOpenLogs + 1, LogCount("Operation: Click_HowToOpenUSB"))
        Assert.Equal(intFeedbackLogs + 1, LogCount("Operation: Click_FeedBack"))

        Raise(Find(Of PictureBox)(guide, "pbHint"), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' Single fails if the click opened no how-to window or more than one. Dispose removes the
        ' window afterwards.
        Dim howTo = Application.OpenForms.OfType(Of frmUSBHowAuthorization)().Single()
        Assert.Equal("How to allow this computer on the phone", howTo.Text)
        guide.Dispose()
    End Sub

    <Fact>
    Public Sub DevicesPluggedInBeforeOpeningAreListedWhenItOpens()
        Me.Plug("b1", "")
        Me.Plug("b2", "")
        ' The host reports them before the window listens.
        Threading.Thread.Sleep(1500)
        Dim grid As DataGridView = Find(Of DataGridView)(Me.OpenUsbWindow())
        ' Names are sorted because the test does not fix the order of the rows.
        Assert.Equal({"Phone b1", "Phone b2"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheWindow()
        Dim frm = Me.OpenUsbWindow()
        Dim btn As Button = Find(Of Button)(frm, "btnclose")
        Assert.True(btn.Visible)
        ' Close on a shown, non-modal form disposes it, so IsDisposed proves the button closed the
        ' window.
        btn.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub DebugGuidePagesUpAndDownAndCloseEndsItAndGivesTheWindowsBack()
        Dim frmUsb = Me.OpenUsbWindow()
        Dim guide As frmUSBDebugGuide = Nothing
        Dim lstY As New List(Of Integer)
        ' ShowGuide blocks in its modal loop, so the timer does the work inside that loop. It
        ' stops itself so it runs once, pages Next, Next, Previous, and clicks close so that
        ' ShowGuide returns. AutoScrollPosition.Y is the negated offset, so -250, -500, -250 means
        ' each page scrolls 250 pixels.
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm = Application.OpenForms.OfType(Of frmUSBDebugGuide)().FirstOrDefault(Function(f) f.Visible)
                                 If frm Is Nothing Then Return
                                 tmr.Stop()
                                 guide = frm
                                 Dim pnl As Panel = Find(Of FlowLayoutPanel)(frm, "pnlPicGuides")
                                 For Each strButton As String In {"btnNextPage", "btnNextPage", "btnPreviousPage"}
                                     Find(Of Button)(frm, strButton).PerformClick()
                                     lstY.Add(pnl.AutoScrollPosition.Y)
                                 Next
                                 Find(Of Button)(frm, "btnclose").PerformClick()
                             End Sub
        tmr.Start()
        frmUSBDebugGuide.ShowGuide()
        tmr.Dispose()
        Assert.Equal({-250, -500, -250}, lstY.ToArray())
        Assert.True(guide.IsDisposed)
        ' The modal loop disables the other windows natively (Mono's XplatUI) and must enable them again.
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        ' XplatUI is internal to Mono's forms assembly, so IsEnabled is reached by reflection on
        ' the USB window's handle.
        Assert.True(CBool(xplat.GetMethod("IsEnabled", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, {frmUsb.Handle})))
    End Sub

End Class
