''' <summary>
''' Remote support and advertisement, through the main window over a DeviceHost data folder
''' of the test's own.
''' </summary>
<Collection("DeviceHost")>
Public Class RemoteSupportTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own GUID-named temp folder, removed recursively in Dispose.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "remotesupport" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The socket is connected in the constructor before frmMain receives it. It is closed in
    ''' Dispose, after the main form has been disposed.
    ''' </summary>
    Private ReadOnly mSocket As New AirSocket()
    Private ReadOnly mMain As frmMain

    Public Sub New()
        DeviceHost.Host.DataFolder = Me.mStrFolder
        ' There is one device, d1, whose device.txt holds "name=Phone" and "user=local". The SOS
        ' test later finds "sos=" and the device's code written into this same file.
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "devices", "d1"))
        File.WriteAllText(Path.Combine(Me.mStrFolder, "devices", "d1", "device.txt"), "name=Phone" & vbLf & "user=local")
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "store"))
        ' Two solid 400×120 PNGs are saved as Red.png and Blue.png, since Color.Name gives "Red"
        ' and "Blue". The tests see them as two banner dots.
        For Each clr As Color In {Color.Red, Color.Blue}
            Using bmp As New Bitmap(400, 120)
                Graphics.FromImage(bmp).Clear(clr)
                bmp.Save(Path.Combine(Me.mStrFolder, "store", clr.Name & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        ' The history file is static and lies outside the temp folder, so it is deleted here and
        ' again in Dispose. Without that, the history test would also list codes from earlier
        ' runs.
        File.Delete(frmSOS.HistoryFile)
        AirWebHelper.InitCef()
        Me.mSocket.Connect()
        Me.mMain = New frmMain(Me.mSocket)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' CloseAll empties frmSOS's own list of windows first. Every remaining open form is then
        ' disposed from a snapshot, because disposing changes Application.OpenForms.
        frmSOS.CloseAll()
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
        Me.mMain.Dispose()
        Me.mSocket.Close()
        Directory.Delete(Me.mStrFolder, True)
        File.Delete(frmSOS.HistoryFile)
    End Sub

    <Fact>
    Public Sub RemoteSupportWithNoDeviceOpensNothing()
        ' With no device, no support host window opens at all.
        Me.mMain.GotoRemoteSupport(Nothing)
        Assert.Empty(Application.OpenForms.OfType(Of frmRemoteSupportHost)())
    End Sub

    <Fact>
    Public Sub ClosingTheHostClosesItsSupportWindowsSoTheCodeOpensAgain()
        ' The args give a left button, one click, at (2, 2), with no wheel delta. A mouse-down on
        ' btnSave is what opens a support window.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)
        Me.mMain.GotoRemoteSupport(AirMore.CurDevice)
        Dim host As frmRemoteSupportHost = Application.OpenForms.OfType(Of frmRemoteSupportHost)().Single()
        Raise(Find(Of Control)(host, "btnSave"), "OnMouseDown", e)
        Dim frm As frmSOS = Application.OpenForms.OfType(Of frmSOS)().Single()
        ' Closing the host disposes the support window it opened. The second round shows the code
        ' then opens a visible window, not the disposed one.
        Raise(Find(Of Control)(host, "btnclose"), "OnClick", EventArgs.Empty)
        Assert.True(frm.IsDisposed)

        Me.mMain.GotoRemoteSupport(AirMore.CurDevice)
        host = Application.OpenForms.OfType(Of frmRemoteSupportHost)().Single()
        Raise(Find(Of Control)(host, "btnSave"), "OnMouseDown", e)
        Assert.True(Application.OpenForms.OfType(Of frmSOS)().Single().Visible)
    End Sub

    <Fact>
    Public Sub HistoryListsConnectedCodesFillsTheBoxAndKeepsRemarks()
        Me.mMain.GotoRemoteSupport(AirMore.CurDevice)
        Dim host As frmRemoteSupportHost = Application.OpenForms.OfType(Of frmRemoteSupportHost)().Single()
        Dim txtCode As TextBox = Find(Of TextBox)(host, "txtCode")
        ' Each code is saved by its own mouse-down, so the history holds 111 and then 222, in that
        ' order.
        For Each strCode As String In {"111", "222"}
            txtCode.Text = strCode
            Raise(Find(Of Control)(host, "btnSave"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Next
        ' Every call clicks btnHistory again and reads the ucRemoteSupportHistory rows nested
        ' anywhere in the single open frmSOSHistory.
        Dim fnRows As Func(Of List(Of ucRemoteSupportHistory)) = Function()
                                                                     Raise(Find(Of Control)(host, "btnHistory"), "OnClick", EventArgs.Empty)
                                                                     Return Descendants(Application.OpenForms.OfType(Of frmSOSHistory)().Single()).OfType(Of ucRemoteSupportHistory)().ToList()
                                                                 End Function
        Dim lstRows As List(Of ucRemoteSupportHistory) = fnRows()
        Assert.Equal({"111", "222"}, lstRows.Select(Function(uc) uc.History.Code))
        ' Each history entry records the id of the device it was opened for.
        Assert.Equal(AirMore.CurDevice.DeviceId, lstRows(0).History.Device)

        Dim txtRemark As TextBox = Find(Of TextBox)(lstRows(0), "txtRemark")
        ' Enter makes the remark editable and Leave keeps the typed text.
        Raise(txtRemark, "OnEnter", EventArgs.Empty)
        txtRemark.Text = "desk PC"
        Raise(txtRemark, "OnLeave", EventArgs.Empty)
        ' Clicking a row's code puts that code back in txtCode and closes the history window.
        Raise(Find(Of Control)(lstRows(0), "lblCode"), "OnClick", EventArgs.Empty)
        Assert.Equal("111", txtCode.Text)
        Assert.Empty(Application.OpenForms.OfType(Of frmSOSHistory)())

        ' A new history reads the remark back from the store.
        Assert.Equal("desk PC", Find(Of TextBox)(fnRows()(0), "txtRemark").Text)
    End Sub

    <Fact>
    Public Sub RemoteSupportShowsTheDevicesCodeInOneWindowPerCode()
        Me.mMain.GotoRemoteSupport(AirMore.CurDevice)
        Dim host As frmRemoteSupportHost = Application.OpenForms.OfType(Of frmRemoteSupportHost)().Single()
        Dim strCode As String = AirMore.CurDevice.SOSCode
        ' The code is nine digits and is written into the device's file as "sos=" followed by the
        ' code.
        Assert.Matches("^\d{9}$", strCode)
        Assert.Contains("sos=" & strCode, File.ReadAllText(Path.Combine(Me.mStrFolder, "devices", "d1", "device.txt")))
        Assert.Equal(strCode, Find(Of TextBox)(host, "txtCode").Text)
        ' There are two dots, one per banner saved in the store folder.
        Assert.Equal(2, Find(Of Panel)(host, "pnlDot").Controls.Count)

        Dim btnSave As Control = Find(Of Control)(host, "btnSave")
        Raise(btnSave, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Dim frm As frmSOS = Application.OpenForms.OfType(Of frmSOS)().Single()
        Assert.Equal("User help - ID: " & strCode, Find(Of Control)(frm, "lblTitle").Text)
        Assert.True(frmSOS.HasForm(strCode))
        ' IsExist finds a window by the history's Code alone, and an unknown code such as "1"
        ' gives Nothing.
        Assert.Same(frm, frmSOS.IsExist(New AirRemoteSupportHistory With {.Code = strCode}))
        Assert.Null(frmSOS.IsExist(New AirRemoteSupportHistory With {.Code = "1"}))

        ' The same code brings back the same window.
        Raise(btnSave, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Assert.Same(frm, Application.OpenForms.OfType(Of frmSOS)().Single())

        ' An empty code opens nothing; another code opens a second window; CloseAll closes both.
        frmSOS.ShowMe(New AirRemoteSupportHistory With {.Code = ""}, host)
        frmSOS.ShowMe(New AirRemoteSupportHistory With {.Code = "other"}, host)
        Assert.Equal(2, Application.OpenForms.OfType(Of frmSOS)().Count())
        frmSOS.CloseAll()
        Assert.True(frm.IsDisposed)
        ' After CloseAll, neither code is in frmSOS's list and no support window stays open.
        Assert.False(frmSOS.HasForm(strCode) OrElse frmSOS.HasForm("other"))
        Assert.Empty(Application.OpenForms.OfType(Of frmSOS)())

        Raise(Find(Of Control)(host, "btnclose"), "OnClick", EventArgs.Empty)
        Assert.True(host.IsDisposed)
    End Sub

    <Fact>
    Public Sub SupportWindowCaptionButtonsToggleMaximiseAndCloseIt()
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)
        ' Without a window manager here, the state shows only on a window not yet shown.
        Using frmHidden As New frmSOS(Me.mMain, AirMore.CurDevice)
            ' Each click on btnMax toggles between Maximized and Normal, and btnMini sets
            ' Minimized.
            Raise(Find(Of Control)(frmHidden, "btnMax"), "OnMouseClick", e)
            Assert.Equal(FormWindowState.Maximized, frmHidden.WindowState)
            Raise(Find(Of Control)(frmHidden, "btnMax"), "OnMouseClick", e)
            Assert.Equal(FormWindowState.Normal, frmHidden.WindowState)
            Raise(Find(Of Control)(frmHidden, "btnMini"), "OnMouseClick", e)
            Assert.Equal(FormWindowState.Minimized, frmHidden.WindowState)
        End Using
        ' Closed by its button, the window leaves the list, and the code opens a new one.
        frmSOS.ShowMe(New AirRemoteSupportHistory With {.Code = "c1"}, Me.mMain)
        Dim frm As frmSOS = Application.OpenForms.OfType(Of frmSOS)().Single()
        ' Here the close button is named btnClose, unlike the host's btnclose; both names are used
        ' as they stand.
        Raise(Find(Of Control)(frm, "btnClose"), "OnMouseClick", e)
        Assert.True(frm.IsDisposed)
        Assert.False(frmSOS.HasForm("c1"))
        frmSOS.ShowMe(New AirRemoteSupportHistory With {.Code = "c1"}, Me.mMain)
        ' NotSame shows that the closed window was dropped from the list, so the same code builds
        ' a new window.
        Assert.NotSame(frm, Application.OpenForms.OfType(Of frmSOS)().Single())
    End Sub

    <Fact>
    Public Sub GuideStartRaisesOnSkip()
        Using frm As New frmSOSGuide()
            Dim skipped As frmSOSGuide = Nothing
            ' OnSkip passes the guide itself as its argument.
            AddHandler frm.OnSkip, Sub(c) skipped = c
            frm.Show()
            Raise(Find(Of Control)(frm, "btnStart"), "OnClick", EventArgs.Empty)
            Assert.Same(frm, skipped)
        End Using
    End Sub

    <Fact>
    Public Sub WebPageShowsItsUrlGoesBackForwardAndRefreshes()
        ' Uri.AbsoluteUri turns each path into a file URI. Browser.Address is compared against
        ' these exact strings.
        Dim strA As String = New Uri(Path.Combine(Me.mStrFolder, "a.html")).AbsoluteUri
        Dim strB As String = New Uri(Path.Combine(Me.mStrFolder, "b.html")).AbsoluteUri
        File.WriteAllText(Path.Combine(Me.mStrFolder, "a.html"), "<p>page a</p>")
        File.WriteAllText(Path.Combine(Me.mStrFolder, "b.html"), "<p>page b</p>")
        Dim frm As New frmSOSWebPage(strA)
        frm.Show()
        Dim wb As BrowserTabUserControl = Find(Of BrowserTabUserControl)(frm, "BrowserTab")
        ' Loading is asynchronous, so each step waits for both the address and IsLoading turning
        ' false.
        Assert.True(WaitFor(Function() wb.Browser.Address = strA AndAlso Not wb.Browser.IsLoading))
        wb.LoadUrl(strB)
        Assert.True(WaitFor(Function() wb.Browser.Address = strB AndAlso Not wb.Browser.IsLoading))

        ' Back returns to page a and Forward returns to page b.
        Raise(Find(Of Control)(frm, "btnBack"), "OnClick", EventArgs.Empty)
        Assert.True(WaitFor(Function() wb.Browser.Address = strA AndAlso Not wb.Browser.IsLoading))
        Raise(Find(Of Control)(frm, "btnForward"), "OnClick", EventArgs.Empty)
        Assert.True(WaitFor(Function() wb.Browser.Address = strB AndAlso Not wb.Browser.IsLoading))
        ' The file is rewritten on disk, so only a real reload can show "page b again". The
        ' address stays strB after the refresh.
        File.WriteAllText(Path.Combine(Me.mStrFolder, "b.html"), "<p>page b again</p>")
        Raise(Find(Of Control)(frm, "btnRefresh"), "OnClick", EventArgs.Empty)
        Assert.True(WaitFor(Function() wb.Browser.Controls.OfType(Of TextBox)().Any(Function(t) t.Text.Contains("page b again"))))
        Assert.Equal(strB, wb.Browser.Address)
    End Sub

    <Fact>
    Public Sub HistoryRowKeepsTheRemarkTypedWhenTheBoxIsLeft()
        ' The remark "old" is shown read-only until the box is entered.
        Dim history As New AirRemoteSupportHistory With {.Code = "123456789", .Remark = "old"}
        Using uc As New ucRemoteSupportHistory(history)
            Dim txt As TextBox = Find(Of TextBox)(uc, "txtRemark")
            Assert.Equal("old", txt.Text)
            Assert.True(txt.ReadOnly)
            Raise(txt, "OnEnter", EventArgs.Empty)
            Assert.False(txt.ReadOnly)
            txt.Text = "desk PC"
            Raise(txt, "OnLeave", EventArgs.Empty)
            Assert.Equal("desk PC", history.Remark)
            Assert.True(txt.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub ChatWindowDragsPinsAndGivesUp()
        ' The session starts with one message, so emptying it on close is observable.
        Dim chat As New frmBusinessSOSChat() With {.sos = New frmBusinessSOSChat.SOSSession()}
        chat.sos.Messages.Add("hello")
        Dim frm As New frmWinChat(AirMore.CurDevice, Me.mMain) With {.mChat = chat, .Location = New Point(100, 100)}
        Dim pnlTitle As Control = Find(Of Control)(frm, "pnlTitle")
        ' The mouse goes down at (10, 5) and moves to (14, 8), a step of (4, 3) added to the
        ' form's location: (100, 100) becomes (104, 103).
        Raise(pnlTitle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
        Raise(pnlTitle, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 14, 8, 0))
        Assert.Equal(New Point(104, 103), frm.Location)

        ' Each click on btnTop toggles TopMost.
        Raise(Find(Of Control)(frm, "btnTop"), "OnClick", EventArgs.Empty)
        Assert.True(frm.TopMost)
        Raise(Find(Of Control)(frm, "btnTop"), "OnClick", EventArgs.Empty)
        Assert.False(frm.TopMost)

        ' Closing the chat marks the session as left, clears its messages and disposes the window.
        Raise(Find(Of Control)(frm, "btnCloseChat"), "OnClick", EventArgs.Empty)
        Assert.True(chat.sos.IsLeft)
        Assert.Empty(chat.sos.Messages)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub AdvertisementSwitchesBannersWithWrapAroundAndCopiesItsLink()
        Using uc As New ucAdvertisement(Me.mSocket.User.StoreConfigs)
            Dim pnlDot As Control = Find(Of Control)(uc, "pnlDot")
            Dim picMain As PictureBox = Find(Of PictureBox)(uc, "picMain")
            ' This returns the name of the one checked dot. Single throws if no dot or more than
            ' one is checked.
            Dim fnChecked As Func(Of String) = Function() pnlDot.Controls.OfType(Of RadioButton)().Single(Function(r) r.Checked).Name
            Assert.Equal(2, pnlDot.Controls.Count)
            Dim img As Image = picMain.Image
            Assert.NotNull(img)

            ' From dot0, Next moves to dot1 and changes the picture. Next again wraps round to
            ' dot0, and Pre from dot0 wraps back to dot1.
            Raise(Find(Of Control)(uc, "btnNext"), "OnClick", EventArgs.Empty)
            Assert.Equal("dot1", fnChecked())
            Assert.NotSame(img, picMain.Image)
            Raise(Find(Of Control)(uc, "btnNext"), "OnClick", EventArgs.Empty)
            Assert.Equal("dot0", fnChecked())
            Raise(Find(Of Control)(uc, "btnPre"), "OnClick", EventArgs.Empty)
            Assert.Equal("dot1", fnChecked())

            Dim lnk As LinkLabel = Find(Of LinkLabel)(uc, "lnkCopy")
            ' The link starts at character 0, and clicking it puts the product address on the
            ' clipboard.
            Assert.Equal(0, lnk.Links(0).Start)
            Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
            Assert.Equal("http://www.product.example", Clipboard.GetText())

            ' A banner that cannot be read leaves no picture, rather than the disposed one.
            uc.RefreshAd(New List(Of AirStoreConfig) From {New AirStoreConfig With {.type = "banner", .data = {1, 2, 3}}})
            Assert.Null(picMain.Image)

            ' No banners: no dots and no picture.
            uc.RefreshAd(New List(Of AirStoreConfig))
            Assert.Empty(pnlDot.Controls)
        End Using
    End Sub

End Class
