''' <summary>
''' The remote-control window the main window opens for a device, its annotation and its
''' mirror tools, over a DeviceHost folder with one device and its screen image.
''' </summary>
<Collection("DeviceHost")>
Public Class MirrorTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID-named folder under the temp path keeps each test instance's DeviceHost data apart,
    ''' and Dispose deletes it.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "mirror" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mSocket As New AirSocket()
    Private ReadOnly mMain As frmMain
    Private ReadOnly mDevice As AirDevice

    ''' <summary>
    ''' Sets up a single "pixel" device whose screen.png is a 36 by 64 image filled red; the tests
    ''' check that size and colour in the window.
    ''' </summary>
    Public Sub New()
        DeviceHost.Host.DataFolder = Me.mStrFolder
        Dim strDir As String = Path.Combine(Me.mStrFolder, "devices", "pixel")
        Directory.CreateDirectory(strDir)
        ' DataFolder is set before the file is written and before Connect, so the socket sees this
        ' device.
        File.WriteAllText(Path.Combine(strDir, "device.txt"), "name=Pixel 7" & vbLf & "online=true" & vbLf & "user=local")
        Using bmp As New Bitmap(36, 64)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(Path.Combine(strDir, "screen.png"), Imaging.ImageFormat.Png)
        End Using
        Me.mSocket.Connect()
        Me.mDevice = Me.mSocket.User.Devices.First()
        Me.mMain = New frmMain(Me.mSocket)
        Me.mMain.Show()
    End Sub

    ''' <summary>
    ''' Owned windows are closed first. dicCloneDevices is shared across instances and is cleared so
    ''' the next test does not find a stale window under "pixel". Then the main form, the socket and
    ''' the folder go.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Me.mMain.OwnedForms
            frm.Close()
        Next
        frmActionMenu.dicCloneDevices.Clear()
        Me.mMain.Dispose()
        Me.mSocket.Close()
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    ''' <summary>A private member; WithEvents fields are kept behind a property of their name.</summary>
    Private Shared Function Member(ByVal o As Object, ByVal strName As String) As Object
        ' A field of the name is looked up first, then a property of the same name. If neither
        ' exists, GetProperty gives Nothing and the GetValue call fails.
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim fld As FieldInfo = o.GetType().GetField(strName, flags)
        Return If(fld IsNot Nothing, fld.GetValue(o), o.GetType().GetProperty(strName, flags).GetValue(o))
    End Function

    ''' <summary>
    ''' The first point is the mouse-down, each point in between is a move with the left button
    ''' held, and the last is the mouse-up. A single point gives down and up at the same spot, a
    ''' click.
    ''' </summary>
    Private Shared Sub Drag(ByVal frm As Form, ByVal ParamArray arrPoints As Point())
        Raise(frm, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, arrPoints(0).X, arrPoints(0).Y, 0))
        For Each pt As Point In arrPoints.Skip(1)
            Raise(frm, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, pt.X, pt.Y, 0))
        Next
        Raise(frm, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, arrPoints.Last().X, arrPoints.Last().Y, 0))
    End Sub

    Private Sub SetOnline(ByVal blnOnline As Boolean)
        ' Rewrites device.txt with only the online flag changed. ToLower turns True into "true",
        ' the form the files use.
        File.WriteAllText(Path.Combine(Me.mStrFolder, "devices", "pixel", "device.txt"), "name=Pixel 7" & vbLf & "online=" & blnOnline.ToString().ToLower() & vbLf & "user=local")
    End Sub

    Private Function OpenVNC() As frmVNC
        ' The window opens in Control mode, and DoEvents lets it be created before it is looked
        ' up.
        Me.mMain.GotoAirMirror(Me.mDevice, AirMirrorMode.Control)
        Application.DoEvents()
        ' The last frmVNC among the owned forms is the one just opened.
        Return Me.mMain.OwnedForms.OfType(Of frmVNC)().Last()
    End Function

    Private Shared Function Tool(ByVal vnc As frmVNC, ByVal strText As String) As Form
        ' Items(1) of the main menu is taken as the tools menu. Items(0) is the annotate item used
        ' further down.
        Dim mnuTools As ToolStripMenuItem = CType(vnc.MainMenuStrip.Items(1), ToolStripMenuItem)
        ' First throws if no tool has that text.
        mnuTools.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = strText).PerformClick()
        Application.DoEvents()
        ' A tool that sets mTip is returned as that form. Otherwise the newest form owned by the
        ' window is returned.
        Return If(CType(Member(vnc, "mTip"), Form), vnc.OwnedForms.Last())
    End Function

    <Fact>
    Public Sub RemoteControlShowsTheDeviceScreenAndCloseCloneDeviceClosesIt()
        Dim vnc As frmVNC = Me.OpenVNC()
        ' The window's screen image has the size and the red colour of the saved screen.png.
        Assert.Equal(New Size(36, 64), vnc.ScreenImage.Size)
        Assert.Equal(Color.Red.ToArgb(), CType(vnc.ScreenImage, Bitmap).GetPixel(5, 5).ToArgb())
        ' dicCloneDevices is keyed by device id and holds the open window.
        Assert.Same(vnc, frmActionMenu.dicCloneDevices("pixel"))
        Dim vnc2 As frmVNC = Me.OpenVNC()
        Assert.True(vnc.IsDisposed)
        ' Opening the same device again disposes the old window and puts the new one under the
        ' same key.
        Assert.Same(vnc2, frmActionMenu.dicCloneDevices("pixel"))
        Dim frmRecording As Form = Tool(vnc2, "Recording time")
        frmActionMenu.CloseCloneDevice("pixel")
        Assert.True(vnc2.IsDisposed)
        Assert.True(frmRecording.IsDisposed)
        ' CloseCloneDevice disposes the window and the tool form it opened, and removes the key.
        Assert.False(frmActionMenu.dicCloneDevices.ContainsKey("pixel"))
    End Sub

    <Fact>
    Public Sub AnnotateOpensTheDevicesActionMenuWhoseButtonsAnnotateAndCopy()
        Dim vnc As frmVNC = Me.OpenVNC()
        ' The first menu item opens the device's action menu, owned by the window.
        vnc.MainMenuStrip.Items(0).PerformClick()
        Dim frmMenu As frmActionMenu = frmActionMenu.GetActionMenu(Me.mDevice)
        Assert.True(frmMenu.Visible)
        Assert.Same(vnc, frmMenu.Owner)
        ' btnScreenshot opens exactly one annotation window owned by the window.
        CType(Member(frmMenu, "btnScreenshot"), Button).PerformClick()
        Dim frmNote As frmAnnotation = vnc.OwnedForms.OfType(Of frmAnnotation)().Single()
        frmNote.Close()
        ' The clipboard is cleared so that only smiSaveToClip can put the image there.
        Clipboard.Clear()
        CType(Member(frmMenu, "smiSaveToClip"), ToolStripMenuItem).PerformClick()
        Assert.True(Clipboard.ContainsImage())
        vnc.Close()
        Assert.True(frmMenu.IsDisposed)
        ' Closing the window disposes its action menu, and GetActionMenu then returns Nothing for
        ' the device.
        Assert.Null(frmActionMenu.GetActionMenu(Me.mDevice))
    End Sub

    <Fact>
    Public Sub GoingOfflineShowsTheHintAndRetryReadsTheScreenAgain()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim ucHint As ucVNCHintEx = CType(Member(vnc, "ucOffline"), ucVNCHintEx)
        Assert.False(ucHint.Visible)
        Me.SetOnline(False)
        ' The hint is waited for, because the change to device.txt is noticed later rather than at
        ' once.
        Assert.True(WaitFor(Function() ucHint.Visible))
        Assert.Equal("The device is offline.", CType(Member(ucHint, "lblHint"), Control).Text)
        ' screen.png is deleted before Retry, so the screen read again comes back as a 360 by 640
        ' image and no longer as the 36 by 64 file.
        File.Delete(Path.Combine(Me.mStrFolder, "devices", "pixel", "screen.png"))
        CType(Member(ucHint, "btnRetry"), Button).PerformClick()
        Assert.Equal(New Size(360, 640), vnc.ScreenImage.Size)
        Me.SetOnline(True)
        Assert.True(WaitFor(Function() Not ucHint.Visible))
    End Sub

    <Fact>
    Public Sub AnnotationSelectsDrawsEachToolUndoesAndStoresTheSelection()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim frm As frmAnnotation = frmAnnotation.ShowAnnotation(vnc)
        Dim lstElements As IList = CType(Member(frm, "Elements"), IList)
        ' A short drag, then a drag from (10, 10) to (200, 300), after which RegionsList holds
        ' eight entries.
        Drag(frm, New Point(220, 320), New Point(250, 350))
        Drag(frm, New Point(10, 10), New Point(100, 100), New Point(200, 300))
        Assert.Equal(8, CType(Member(frm, "RegionsList"), IDictionary).Count)
        ' Each drawing tool drags the same three points inside the selection, so one element per
        ' tool is added, in this order.
        For Each strTool As String In {"rdbRectangle", "rdbCircle", "rdbArrow", "rdbPen"}
            CType(Member(frm, strTool), RadioButton).Checked = True
            Drag(frm, New Point(20, 20), New Point(40, 50), New Point(60, 70))
        Next
        Assert.Equal({"RectangleElement", "CircleElement", "ArrowElement", "PathElement"}, lstElements.Cast(Of Object)().Select(Function(o) o.GetType().Name).ToArray())
        ' The drag starts at x 250, outside the selection's 10 to 200, so no element is added and
        ' the selection stays put.
        Drag(frm, New Point(250, 20), New Point(260, 40))
        Assert.Equal(4, lstElements.Count)
        ' The selection runs from (10, 10) to (200, 300): width 200 - 10 = 190 and height 300 - 10
        ' = 290.
        Assert.Equal(New Rectangle(10, 10, 190, 290), CType(Member(frm, "NewSelRect"), Rectangle))
        CType(Member(frm, "rdbText"), RadioButton).Checked = True
        Dim txt As TextBox = CType(Member(frm, "m_DlgText"), TextBox)
        ' A one-point drag with the text tool is a click that shows the text box at that spot.
        Drag(frm, New Point(30, 150))
        Assert.True(txt.Visible)
        txt.Text = "Hi"
        ' Ctrl+Return commits "Hi" as a TextElement at index 4 and hides the box.
        Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Return Or Keys.Control))
        Assert.False(txt.Visible)
        Assert.IsType(Of TextElement)(lstElements(4))
        Drag(frm, New Point(30, 200))
        txt.Text = "gone"
        ' Escape while typing hides the box without adding "gone", so the count stays 5.
        Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(txt.Visible)
        Assert.Equal(5, lstElements.Count)
        CType(Member(frm, "btnUndo"), Button).PerformClick()
        CType(Member(frm, "btnDiscard"), Button).PerformClick()
        ' After Undo and Discard four elements remain, and the background is again the source
        ' image.
        Assert.Equal(4, lstElements.Count)
        Assert.Same(Member(frm, "SourceImage"), Member(frm, "BackgroundImage"))
        ' Escape on the annotation window closes and disposes it.
        Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(frm.IsDisposed)
        ' The selection is stored both in the shared ScreenshotRectangle and, as
        ' LastScreenshotRectangle, where a new AppSettings instance reads it.
        Assert.Equal(New Rectangle(10, 10, 190, 290), Common.AppSettings.ScreenshotRectangle)
        Assert.Equal(New Rectangle(10, 10, 190, 290), New Common.AppSettings().LastScreenshotRectangle)
        frm = frmAnnotation.ShowAnnotation(vnc)
        ' Opening the annotation again restores the stored selection.
        Assert.Equal(New Rectangle(10, 10, 190, 290), CType(Member(frm, "NewSelRect"), Rectangle))
        CType(Member(frm, "btnDone"), Button).PerformClick()
        Assert.True(frm.IsDisposed)
        ' Done disposes the window and puts an image on the clipboard.
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub QualityPanelKeepsTheCheckedQualityOnOK()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim frm As Form = Tool(vnc, "Quality")
        Dim uc As ucAirMirrorSwitchQuality = frm.Controls.OfType(Of ucAirMirrorSwitchQuality)().Single()
        ' HD is checked when the panel first opens.
        Assert.True(CType(Member(uc, "rdbHD"), RadioButton).Checked)
        CType(Member(uc, "rdbSD"), RadioButton).Checked = True
        CType(Member(uc, "btnOK"), Button).PerformClick()
        ' OK keeps SD as the quality and disposes the tool form.
        Assert.Equal(ScreenshotDefinition.SD, uc.Quality)
        Assert.True(frm.IsDisposed)
        uc = Tool(vnc, "Quality").Controls.OfType(Of ucAirMirrorSwitchQuality)().Single()
        ' Opening the panel again shows SD, the quality kept by OK.
        Assert.True(CType(Member(uc, "rdbSD"), RadioButton).Checked)
        CType(Member(uc, "rdbLD"), RadioButton).Checked = True
        CType(Member(uc, "btnCancel"), Button).PerformClick()
        ' Cancel throws away the LD choice, so the next panel, read through Controls(0), still
        ' shows SD.
        Assert.True(CType(Member(Tool(vnc, "Quality").Controls(0), "rdbSD"), RadioButton).Checked)
    End Sub

    <Fact>
    Public Sub DefinitionChoiceReachesComponentMgrAndEachPanelOpensOnce()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim frmDefinition As Form = Tool(vnc, "Definition")
        ' Asking for the panel while it is open returns the same form, not a second one.
        Assert.Same(frmDefinition, Tool(vnc, "Definition"))
        CType(Member(frmDefinition, "rdoUltra"), RadioButton).PerformClick()
        ' PerformClick on a radio button checks it, and the choice reaches ComponentMgr at once.
        Assert.Equal(Definition.Ultra, ComponentMgr.CurrentDefinition)
        CType(Member(frmDefinition, "rdoSmooth"), RadioButton).PerformClick()
        Assert.Equal(Definition.Smooth, ComponentMgr.CurrentDefinition)
        frmDefinition.Close()
        frmDefinition = Tool(vnc, "Definition")
        ' After closing, the panel opens again on the last choice, Smooth.
        Assert.True(CType(Member(frmDefinition, "rdoSmooth"), RadioButton).Checked)
        Assert.Same(Tool(vnc, "Picture settings"), Tool(vnc, "Picture settings"))
        Assert.Same(Tool(vnc, "Screens"), Tool(vnc, "Screens"))
        ' However often Screens is asked for, only one ucWinScreens is open.
        Assert.Equal(1, Application.OpenForms.OfType(Of ucWinScreens)().Count())
    End Sub

    <Fact>
    Public Sub TipShowsResizesAndHidesOnClose()
        Dim frm As frmAirMirrorTipOnScreen = CType(Tool(Me.OpenVNC(), "Navigation tip"), frmAirMirrorTipOnScreen)
        Assert.True(frm.Visible)
        Assert.Equal("Navigation", frm.TipText)
        Assert.Equal(48, frm.TipSize.Height)
        Using bmp As New Bitmap(frm.TipSize.Width, frm.TipSize.Height), g As Graphics = Graphics.FromImage(bmp)
            ' A new bitmap starts fully transparent, so any pixel with alpha above 0 shows that
            ' OnPaint drew the tip.
            Raise(frm, "OnPaint", New PaintEventArgs(g, New Rectangle(Point.Empty, frm.TipSize)))
            Assert.Contains(Enumerable.Range(0, bmp.Width).SelectMany(Function(x) Enumerable.Range(0, bmp.Height).Select(Function(y) bmp.GetPixel(x, y).A)), Function(a) a > 0)
        End Using
        frm.TipSize = New Size(240, 90)
        ' Setting TipSize resizes the form to the same size.
        Assert.Equal(New Size(240, 90), frm.Size)
        frm.Close()
        Assert.False(frm.Visible)
        ' Close only hides the tip, and it can be shown again.
        Assert.False(frm.IsTipDisposed)
        frm.Show()
        Raise(frm, "OnClick", EventArgs.Empty)
        ' A click on the tip hides it.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub PromptShowsItsTextBelowTheMenuAndHidesOnClickAndOnItsTimer()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim frm As frmPromptMessage = CType(Tool(vnc, "Prompt message"), frmPromptMessage)
        Assert.True(frm.Visible)
        Assert.Equal("Remote control is on. Click this bar to hide it.", frm.Text)
        ' The prompt's top is at or below the bottom of the menu strip, in screen coordinates.
        Assert.True(frm.Top >= vnc.MainMenuStrip.PointToScreen(New Point(0, vnc.MainMenuStrip.Height)).Y)
        Raise(frm, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.False(frm.Visible)
        frm = CType(Tool(vnc, "Prompt message"), frmPromptMessage)
        Assert.True(frm.Visible)
        ' Shown again, the prompt is hidden by its own timer without a click, so the test waits
        ' for it.
        Assert.True(WaitFor(Function() Not frm.Visible))
    End Sub

    <Fact>
    Public Sub InputMethodChoiceRaisesSelectedChangedAndOfflineShowsExpired()
        Dim frm As Form = Tool(Me.OpenVNC(), "Input method")
        Dim uc As ucImeMirrorSelect = frm.Controls.OfType(Of ucImeMirrorSelect)().Single()
        Dim pnlExpired As Control = CType(Member(uc, "pnlExpired"), Control)
        Me.SetOnline(False)
        ' pnlExpired follows the device's online flag in both directions, each change noticed
        ' after a wait.
        Assert.True(WaitFor(Function() pnlExpired.Visible))
        Me.SetOnline(True)
        Assert.True(WaitFor(Function() Not pnlExpired.Visible))
        Dim intChanged As Integer = 0
        AddHandler uc.SelectedChanged, Sub() intChanged += 1
        ' A click on lblIme raises SelectedChanged once, selects AirIME and disposes the tool
        ' form.
        Raise(Member(uc, "lblIme"), "OnClick", EventArgs.Empty)
        Assert.Equal(1, intChanged)
        Assert.Equal(ImeMirrorSelectType.AirIME, uc.SelectedType)
        Assert.True(frm.IsDisposed)
        ' The disposed card has left the application's events.
        Dim dlg As [Delegate] = CType(GetType(frmMsgCenter).GetField("AIRDeviceOnlineStatusChangedEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me.mMain), [Delegate])
        Assert.True(dlg Is Nothing OrElse Not dlg.GetInvocationList().Any(Function(d) d.Target Is uc))
    End Sub

    <Fact>
    Public Sub InlineWindowRaisesLoadAndItsCloseDisposesIt()
        ' The inline window is built directly with the device and the main form, not through the
        ' main window.
        Dim frm As New frmInlineVNC(Me.mDevice, Nothing, Me.mMain)
        Dim blnLoaded As Boolean = False
        AddHandler frm.Load, Sub() blnLoaded = True
        frm.Show()
        Assert.True(blnLoaded)
        CType(Member(frm, "btnClose"), Button).PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub HintsShowTheGivenPartsAndRaiseTheirButtonEvents()
        Dim ucEx As New ucVNCHintEx(New VncHintState())
        Dim uc1 As New ucVNCHint1(New VncHintState()) With {.Left = 860}
        Using frmHost As New Form() With {.ClientSize = New Size(1060, 600)}
            frmHost.Controls.AddRange({ucEx, uc1})
            frmHost.Show()
            Dim img As New Bitmap(4, 4)
            ' ChangeUI copies the three texts into their controls and sets the picture's
            ' background image.
            ucEx.ChangeUI(New ucVNCHintInfo With {.TopHintText = "Top", .HintImageImage = img, .HintText = "Lost", .RetryText = "Again", .PnlOr = False, .ScreenShotEnabled = False})
            Assert.Equal({"Top", "Lost", "Again"}, {"lblTopHint", "lblHint", "btnRetry"}.Select(Function(n) CType(Member(ucEx, n), Control).Text).ToArray())
            Assert.Same(img, CType(Member(ucEx, "picHintImage"), PictureBox).BackgroundImage)
            ' A whitespace TopHintText leaves "Top" in place, and leaving HintImageImage unset
            ' hides the picture.
            ucEx.ChangeUI(New ucVNCHintInfo With {.TopHintText = " ", .HintText = ""})
            Assert.Equal("Top", CType(Member(ucEx, "lblTopHint"), Control).Text)
            Assert.False(CType(Member(ucEx, "picHintImage"), Control).Visible)
            Dim lstRaised As New List(Of String)
            AddHandler ucEx.Retry, Sub() lstRaised.Add("ex retry")
            AddHandler ucEx.SelectDevice, Sub() lstRaised.Add("ex select")
            ' uc1 passes the clicked button as sender, so the entry ends with btnRetry.
            AddHandler uc1.Retry, Sub(s, e) lstRaised.Add("1 retry " & CType(s, Control).Name)
            AddHandler uc1.ScreenShotButtonClick, Sub() Throw New InvalidOperationException()
            For Each strButton As String In {"btnRetry", "btnSelectDevice"}
                CType(Member(ucEx, strButton), Button).PerformClick()
            Next
            CType(Member(uc1, "btnRetry"), Button).PerformClick()
            CType(Member(uc1, "btnGotoScreenShot"), Button).PerformClick()
            ' The expected list has no entry for the screenshot button, so btnGotoScreenShot does
            ' not raise ScreenShotButtonClick here.
            Assert.Equal({"ex retry", "ex select", "1 retry btnRetry"}, lstRaised.ToArray())
            uc1.HintTextAlign = HorizontalAlignment.Left
            ' Left alignment is shown as MiddleLeft on lblHint.
            Assert.Equal(ContentAlignment.MiddleLeft, CType(Member(uc1, "lblHint"), Label).TextAlign)
            uc1.HintTextAlign = HorizontalAlignment.Right
            Assert.Equal(HorizontalAlignment.Right, uc1.HintTextAlign)
        End Using
    End Sub

    <Fact>
    Public Sub MirrorViewFollowsTheScreensMouse()
        Dim vnc As frmVNC = Me.OpenVNC()
        Dim view As AirMirrorView = CType(Member(vnc, "mView"), AirMirrorView)
        Dim lstRaised As New List(Of String)
        AddHandler view.MouseEnter, Sub() lstRaised.Add("enter")
        AddHandler view.MouseLeave, Sub() lstRaised.Add("leave")
        Dim pic As Control = CType(Member(vnc, "picScreen"), Control)
        ' Enter and leave on picScreen reach the view's own MouseEnter and MouseLeave, in that
        ' order.
        Raise(pic, "OnMouseEnter", EventArgs.Empty)
        Raise(pic, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal({"enter", "leave"}, lstRaised.ToArray())
        Raise(pic, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(pic, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 30, 0))
        ' A left-button down at (10, 10) and a move to (40, 30) set hasMoved.
        Assert.True(CBool(Member(view, "hasMoved")))
        Raise(pic, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 30, 0))
        ' The mouse-up clears touchDown.
        Assert.False(CBool(Member(view, "touchDown")))
    End Sub

End Class
