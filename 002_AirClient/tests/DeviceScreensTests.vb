''' <summary>
''' Adding a device by its QR token, the remote-support device page and editing a device,
''' through the main window over a DeviceHost data folder of the test's own.
''' </summary>
<Collection("DeviceHost")>
Public Class DeviceScreensTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder in the temp directory, named with a GUID in "N" form (32 hex
    ''' digits, no dashes), so runs do not share device files; Dispose deletes the folder with
    ''' everything in it.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "devscreens" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mSocket As New AirSocket()
    Private ReadOnly mMain As frmMain

    Public Sub New()
        ' The data folder is set before the seed device is written and before the socket connects,
        ' so the connection finds d1 here; the "DeviceHost" collection stops xUnit from running
        ' tests that share this static setting at the same time.
        DeviceHost.Host.DataFolder = Me.mStrFolder
        ' Seeds the only device, d1, as lines joined by line feeds; the edit test relies on it
        ' being the single device and starting as "Old" with remark "desk".
        Me.AddDevice("devices/d1/device.txt", "name=Old" & vbLf & "remark=desk" & vbLf & "user=local")
        AirWebHelper.InitCef()
        Me.mSocket.Connect()
        Me.mMain = New frmMain(Me.mSocket)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The add-device windows are copied to a list first, because disposing a form removes it
        ' from Application.OpenForms while the loop is reading it.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f Is frmAddDevice OrElse TypeOf f Is frmAddRSDevice).ToList()
            frm.Dispose()
        Next
        Me.mMain.Dispose()
        Me.mSocket.Close()
        ' The folder is removed last, after the windows and the socket that use it are closed;
        ' True deletes its subfolders and files too.
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    ''' <summary>
    ''' Paths are relative to the test folder, e.g. "devices/d1/device.txt"; missing parent folders
    ''' are created first because File.WriteAllText does not create them, and an existing file is
    ''' overwritten.
    ''' </summary>
    Private Sub AddDevice(ByVal strPath As String, ByVal strText As String)
        Dim strFile As String = Path.Combine(Me.mStrFolder, strPath)
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        File.WriteAllText(strFile, strText)
    End Sub

    ''' <summary>A private WithEvents field, which Visual Basic keeps behind a property of that name.</summary>
    Private Shared Function Browser(ByVal frm As Form) As BrowserTabUserControl
        ' Used for both frmAddDevice and frmAddRSDevice, so each must have a non-public instance
        ' property named "wbAddDevice"; otherwise GetProperty returns Nothing and the GetValue
        ' call fails.
        Return CType(frm.GetType().GetProperty("wbAddDevice", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), BrowserTabUserControl)
    End Function

    ''' <summary>The texts the stand-in browser lists: its scripts, with "script: " in front.</summary>
    Private Shared Function Scripts(ByVal wb As BrowserTabUserControl) As String
        ' Takes the items of every ListBox in the browser, keeps those starting with "script: "
        ' and joins them with "|" in list order, so one string comparison checks both which
        ' scripts ran and their order, e.g. "script: a|script: b".
        Return String.Join("|", wb.Browser.Controls.OfType(Of ListBox)().SelectMany(Function(l) l.Items.Cast(Of String)()).Where(Function(s) s.StartsWith("script: ")))
    End Function

    ''' <summary>Types the address into the browser's address box and presses Enter.</summary>
    Private Shared Sub TypeAddress(ByVal wb As BrowserTabUserControl, ByVal strUrl As String)
        ' The address box is the first single-line TextBox; the multiline one holds the loaded
        ' page's text.
        Dim txt As TextBox = wb.Browser.Controls.OfType(Of TextBox)().First(Function(t) Not t.Multiline)
        txt.Text = strUrl
        ' Enter arrives as a KeyDown on the box, so the address takes the same route as one a
        ' person types.
        Raise(txt, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Runs the action once the modal loop that follows has started.</summary>
    Private Shared Sub OnNextTick(ByVal action As Action)
        ' A Windows Forms timer ticks only while a message loop runs, and a modal dialog runs one,
        ' so the action fires while the dialog opened by the caller's next statement is showing;
        ' disposing the timer in its first tick makes the action run once.
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 tmr.Dispose()
                                 action()
                             End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub TokenTypedAsThePageAddressBindsThatPendingDeviceOnly()
        Me.AddDevice("pending/tok1", "name=Pixel" & vbLf & "platform=Android")
        Me.mMain.OpenNewDevice()
        Dim frm As frmAddDevice = frmAddDevice.GetInstance()
        Dim wb As BrowserTabUserControl = Browser(frm)
        ' The page is ready only once the browser's address ends with the add-device page path.
        Assert.True(WaitFor(Function() wb.Browser.Address IsNot Nothing AndAlso wb.Browser.Address.EndsWith("/Resources/Web/AddDevice.html")))

        TypeAddress(wb, "adddevice://code/tok1")
        Assert.True(WaitFor(Function() Me.mSocket.User.Devices.Any(Function(d) d.DeviceId = "tok1" AndAlso d.Name = "Pixel")))
        ' Binding consumes the pending entry, so the same token cannot bind a second time.
        Assert.False(File.Exists(Path.Combine(Me.mStrFolder, "pending", "tok1")))
        ' The load of the code address was cancelled: the page stays.
        Assert.EndsWith("/Resources/Web/AddDevice.html", wb.Browser.Address)

        ' An unknown token binds nothing and the person is told.
        Dim strTold As String = Nothing
        ' Queued before typing because the unknown token shows a modal message box and TypeAddress
        ' does not return until it closes; the tick reads every control text of the open boxes,
        ' joined with "|", then closes them.
        OnNextTick(Sub()
                       strTold = String.Join("|", Application.OpenForms.OfType(Of tbMessageBox)().SelectMany(Function(f) f.Controls.Cast(Of Control)()).Select(Function(c) c.Text))
                       tbMessageBox.CloseMe()
                   End Sub)
        TypeAddress(wb, "adddevice://code/nosuch")
        Assert.True(WaitFor(Function() strTold IsNot Nothing))
        Assert.Contains("No device is waiting for this code.", strTold)
        ' Two devices: d1 from the constructor and tok1; "nosuch" added none.
        Assert.Equal(2, Me.mSocket.User.Devices.Count)

        ' Closed, the window is made anew the next time.
        frm.Close()
        ' GetInstance hands back the open window; once it is closed, a new one is built.
        Assert.NotSame(frm, frmAddDevice.GetInstance())
    End Sub

    <Fact>
    Public Sub AddDeviceCloseButtonIsOnTopAndClosesTheWindow()
        Me.mMain.OpenNewDevice()
        Dim frm As frmAddDevice = frmAddDevice.GetInstance()
        Dim btn As Control = frm.Controls("btnClose")
        ' The button's centre (integer division, e.g. Left 10 and Width 31 give x 25) must hit the
        ' button itself, proving no other child covers it.
        Assert.Same(btn, frm.GetChildAtPoint(New Point(btn.Left + btn.Width \ 2, btn.Top + btn.Height \ 2)))
        DirectCast(btn, Button).PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub RemoteSupportPageLoadsTheAddressAndRunsItsScripts()
        ' AbsoluteUri turns the local file into an escaped file URI; the same string is then
        ' expected in the browser's Address and inside the tryrc script.
        Dim strPage As String = Path.Combine(Me.mStrFolder, "rs.html")
        File.WriteAllText(strPage, "<p>Remote support</p>")
        Dim strUrl As String = New Uri(strPage).AbsoluteUri
        Me.mMain.GotoAddRSDevice()
        Dim frm As frmAddRSDevice = frmAddRSDevice.GetInstance()
        Dim wb As BrowserTabUserControl = Browser(frm)

        ' RSAddress records the name and address in RemoteServer's shared fields and loads the
        ' address into the given browser.
        frmAddRSDevice.RSAddress(wb, strUrl, "Office")
        Assert.Equal("Office", RemoteServer.remoteName)
        Assert.Equal(strUrl, RemoteServer.remoteAddress)
        Assert.True(WaitFor(Function() wb.Browser.Address = strUrl AndAlso Not wb.Browser.IsLoading))
        Assert.Contains("Remote support", wb.Browser.Controls.OfType(Of TextBox)().First(Function(t) t.Multiline).Text)
        frm.RSBindDevice("g1", "123456789", "Phone")
        ' Expected order: tryrc with the address and name from RSAddress, then addDevice with the
        ' three arguments of RSBindDevice.
        Assert.True(WaitFor(Function() Scripts(wb) = "script: tryrc('" & strUrl & "', 'Office');|script: addDevice('g1', '123456789', 'Phone');"))

        DirectCast(frm.Controls("btnClose"), Button).PerformClick()
        Assert.True(frm.IsDisposed)
        Assert.NotSame(frm, frmAddRSDevice.GetInstance())
    End Sub

    <Fact>
    Public Sub EditKeepsTheWindowOpenForARefusedNameThenSavesAnAcceptedOne()
        Dim dev As AirDevice = Me.mSocket.User.Devices.Single()
        Dim lstSeen As New List(Of String)
        ' GotoEditDevice shows the window modally and does not return until it closes, so the
        ' whole interaction is queued before the call.
        OnNextTick(Sub()
                       Dim frm As frmEditDevice = Application.OpenForms.OfType(Of frmEditDevice)().Single()
                       lstSeen.Add(frm.Controls("txtName").Text & "/" & frm.Controls("txtRemark").Text)
                       ' "12ab" is a name the window refuses; character 13 is Enter and 27 is
                       ' Escape.
                       frm.Controls("txtName").Text = "12ab"
                       Raise(frm, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                       ' Records visibility and the number of panels holding the notice: "True/1"
                       ' means still open with one notice.
                       lstSeen.Add(frm.Visible & "/" & frm.Controls.OfType(Of Panel)().Count(Function(p) p.Controls.Cast(Of Control)().Any(Function(c) c.Text = "The name is not valid.")))
                       ' Escape dismisses the notice first and leaves the window open.
                       Raise(frm, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
                       lstSeen.Add(frm.Visible & "/" & frm.Controls.OfType(Of Panel)().Count(Function(p) p.Controls.Cast(Of Control)().Any(Function(c) c.Text = "The name is not valid.")))
                       ' The spaces around "Kitchen" are trimmed before saving, as the name
                       ' assertion shows.
                       frm.Controls("txtName").Text = " Kitchen "
                       frm.Controls("txtRemark").Text = "on the wall"
                       Raise(frm, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                   End Sub)
        Me.mMain.GotoEditDevice(dev)

        Assert.Equal({"Old/desk", "True/1", "True/0"}, lstSeen)
        Assert.Equal("Kitchen", dev.Name)
        ' The accepted edit is written back to d1's device file, remark included.
        Dim strSaved As String = File.ReadAllText(Path.Combine(Me.mStrFolder, "devices", "d1", "device.txt"))
        Assert.Contains("name=Kitchen", strSaved)
        Assert.Contains("remark=on the wall", strSaved)

        ' Escape without a notice closes and saves nothing.
        OnNextTick(Sub()
                       Dim frm As frmEditDevice = Application.OpenForms.OfType(Of frmEditDevice)().Single()
                       frm.Controls("txtName").Text = "Other"
                       ' With no notice showing, Escape closes the window, and the unsaved "Other"
                       ' is dropped.
                       Raise(frm, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
                   End Sub)
        Me.mMain.GotoEditDevice(dev)
        Assert.Equal("Kitchen", dev.Name)
    End Sub

End Class
