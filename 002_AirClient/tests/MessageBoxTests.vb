Imports System.Reflection

''' <summary>
''' Message boxes, phone verification, guides and small windows.
''' </summary>
Public Class MessageBoxTests

    ''' <summary>
    ''' Runs act on the shown form of type T, from a timer that ticks inside the caller's modal loop.
    ''' </summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms Timer ticks through the UI thread's message loop, so it keeps firing
        ' while a modal Show call below blocks the test.
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 ' The newest visible form of type T is taken. Until one appears,
                                 ' the tick returns and waits 50 ms for the next tick.
                                 Dim frm As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
                                 If frm Is Nothing Then Return
                                 ' The timer is stopped before act runs, so DoEvents or act's own
                                 ' message pumping cannot start a second tick on the same form.
                                 tmr.Stop()
                                 ' Pending messages are processed so the form has finished showing
                                 ' before act reads or clicks it.
                                 Application.DoEvents()
                                 act(frm)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Raises the control's Click as a mouse click does, also on a form that is not shown.
    ''' </summary>
    Private Shared Sub Click(ByVal ctl As Control)
        ' OnClick is protected, so it is invoked through reflection. It raises Click directly,
        ' which also works on a form that was never shown.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Buttons(ByVal frm As Form) As List(Of Button)
        ' The buttons come in the order of pnlButtons' Controls, and the tests rely on that order
        ' by index.
        Return Find(Of Panel)(frm, "pnlButtons").Controls.OfType(Of Button)().ToList()
    End Function

    <Fact>
    Public Sub YesNoWithCheckTextReturnsTheButtonAndTheCheckState()
        ' Show blocks until the box closes, so what the callback sees is captured into locals and
        ' asserted afterwards.
        Dim strSeen As String = Nothing
        Dim lstTexts As List(Of String) = Nothing
        WhenShown(Of tbMessageBox)(Sub(frm)
                                       strSeen = frm.Text & "|" & Find(Of Label)(frm, "lblMessage").Text
                                       lstTexts = Buttons(frm).Select(Function(b) b.Text).ToList()
                                       ' The box holds exactly one CheckBox, built for the check
                                       ' text "Do not ask again".
                                       frm.Controls.OfType(Of CheckBox)().Single().Checked = True
                                       ' Button2 is the default: Enter presses No.
                                       DirectCast(frm.AcceptButton, Button).PerformClick()
                                   End Sub)
        Dim blnChecked As Boolean = False
        ' blnChecked goes in False and comes back True, so the call writes the box's state back
        ' into it.
        Dim result As DialogResult = tbMessageBox.Show(Nothing, "Delete the tasks?", "Delete", MessageBoxButtons.YesNo, tbMessageBoxIcon.Question, MessageBoxDefaultButton.Button2, "Do not ask again", blnChecked)

        Assert.Equal(DialogResult.No, result)
        Assert.True(blnChecked)
        Assert.Equal("Delete|Delete the tasks?", strSeen)
        ' YesNo gives exactly two buttons, Yes then No.
        Assert.Equal({"Yes", "No"}, lstTexts)
    End Sub

    <Fact>
    Public Sub UnknownButtonsFallBackToOkAndCloseGivesCancelUnchecked()
        Dim lstResults As List(Of DialogResult) = Nothing
        WhenShown(Of tbMessageBox)(Sub(frm)
                                       ' Each button's Tag holds the DialogResult it returns.
                                       lstResults = Buttons(frm).Select(Function(b) CType(b.Tag, DialogResult)).ToList()
                                       Find(Of Button)(frm, "btnClose").PerformClick()
                                   End Sub)
        Dim blnChecked As Boolean = True
        ' 99 is no MessageBoxButtons member, yet the box shows a single OK button. Closing with
        ' btnClose returns Cancel and sets blnChecked to False, although it went in True.
        Dim result As DialogResult = tbMessageBox.Show(Nothing, "Saved.", "", CType(99, MessageBoxButtons), tbMessageBoxIcon.None, MessageBoxDefaultButton.Button1, "", blnChecked)

        Assert.Equal(DialogResult.OK, lstResults.Single())
        Assert.Equal(DialogResult.Cancel, result)
        Assert.False(blnChecked)
        ' A modal box passes its close to the caller's handler.
        Dim blnClosed As Boolean = False
        WhenShown(Of tbMessageBox)(Sub(frm) Find(Of Button)(frm, "btnClose").PerformClick())
        ' True with a handler as the last two arguments makes the box call that handler when it is
        ' closed.
        tbMessageBox.Show(Nothing, "Saved.", "", MessageBoxButtons.OK, tbMessageBoxIcon.None, MessageBoxDefaultButton.Button1, "", blnChecked, Nothing, Nothing, True, Sub() blnClosed = True)
        Assert.True(blnClosed)
    End Sub

    <Fact>
    Public Sub CustomButtonTextsAndWidthsReplaceOnlyTheGivenPositions()
        Dim lstButtons As List(Of Button) = Nothing
        WhenShown(Of tbMessageBox)(Sub(frm)
                                       lstButtons = Buttons(frm)
                                       lstButtons(2).PerformClick()
                                   End Sub)
        ' {"Save", Nothing} replaces only the first text, and Nothing keeps "No". {0, 120} keeps
        ' the default width for 0 and sets the second button to 120. The third button gets no
        ' entry and stays "Cancel"; index 2 is clicked.
        Dim result As DialogResult = tbMessageBox.Show(Nothing, "Save changes?", "Edit", MessageBoxButtons.YesNoCancel, tbMessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "", False, {"Save", Nothing}, {0, 120})

        Assert.Equal(DialogResult.Cancel, result)
        Assert.Equal({"Save", "No", "Cancel"}, lstButtons.Select(Function(b) b.Text))
        Assert.Equal(120, lstButtons(1).Width)
        ' The buttons stay left to right without overlapping, even with the wider middle button.
        Assert.True(lstButtons(0).Left < lstButtons(1).Left AndAlso lstButtons(1).Right < lstButtons(2).Left)
    End Sub

    <Fact>
    Public Sub MessageFormMinimisesAndCloses()
        ' Not shown: Xvfb has no window manager to minimise a shown window.
        Dim frm As New frmMessageBox()
        Click(Find(Of Button)(frm, "btnMini"))
        Assert.Equal(FormWindowState.Minimized, frm.WindowState)
        Click(Find(Of Button)(frm, "btnClose"))
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub VerificationGivesRetryOrNoAndOpensOnlyOnce()
        Using owner As New Form()
            owner.Show()
            ' The value starts as OK so the test can see it become None.
            Dim secondResult As DialogResult = DialogResult.OK
            WhenShown(Of frmVerificationMobile)(Sub(frm)
                                                    ' A second ShowForm while the first is open returns
                                                    ' at once with None instead of opening another
                                                    ' window; otherwise this callback would block.
                                                    secondResult = frmVerificationMobile.ShowForm(Nothing, owner)
                                                    Find(Of Button)(frm, "btnVerification").PerformClick()
                                                End Sub)
            ' The first call returns Retry once btnVerification is clicked.
            Assert.Equal(DialogResult.Retry, frmVerificationMobile.ShowForm(Nothing, owner))
            Assert.Equal(DialogResult.None, secondResult)

            WhenShown(Of frmVerificationMobile)(Sub(frm) Find(Of Button)(frm, "btnCancel").PerformClick())
            Assert.Equal(DialogResult.No, frmVerificationMobile.ShowForm(Nothing, owner))
            ' After the window closes, the opened flag is False again, so a later ShowForm can
            ' open it.
            Assert.False(App.IsVerificationMobileOpened)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectFailedGuideShowsItsModuleTextAndRetryRaisesOnRetry()
        ' One frmMsgCenter made with Nothing serves both guides, which differ only in module type.
        Dim app As New frmMsgCenter(Nothing)
        Using frm As New frmConnectFailedGuide(app, ModuleType.Message), frmOther As New frmConnectFailedGuide(app, ModuleType.File)
            Dim intRetries As Integer = 0
            AddHandler frm.OnRetry, Sub() intRetries += 1
            ' CanRetry is set before Show, and btnRetry is visible afterwards.
            frm.CanRetry = True
            frm.Show()
            frmOther.Show()
            Dim lnk As LinkLabel = Find(Of LinkLabel)(frm, "lblHowAuthContent")
            ' For Message the label shows the resource string with its quotes removed, and its
            ' first link carries the URL.
            Assert.Equal(app.Utilities.UI.GetString("airdroid_health_failed_how_to_turn_on_sms_to_push").Replace("""", ""), lnk.Text)
            Assert.Equal("https://support.google.com/android", lnk.Links(0).LinkData)
            ' The preferred height at the label's width fits within its height, so the wrapped
            ' text is not cut off.
            Assert.True(lnk.GetPreferredSize(New Size(lnk.Width, 0)).Height <= lnk.Height)
            ' Other module types keep the designer text, with no link left to open.
            Assert.StartsWith("@Use web browser", Find(Of LinkLabel)(frmOther, "lblHowAuthContent").Text)
            Assert.Empty(Find(Of LinkLabel)(frmOther, "lblHowAuthContent").Links)

            Dim btnRetry As Button = Find(Of Button)(frm, "btnRetry")
            Assert.True(btnRetry.Visible)
            btnRetry.PerformClick()
            Assert.Equal(1, intRetries)
        End Using
    End Sub

    <Fact>
    Public Sub ExitHintRaisesNormalClickAndHidesOnEscape()
        Using frm As New frmExitHint()
            Dim intClicks As Integer = 0
            AddHandler frm.NormalClick, Sub() intClicks += 1
            frm.Show()
            Application.DoEvents()
            ' Escape pressed while the close button has the focus reaches the form (KeyPreview).
            Dim btn As Button = Find(Of Button)(frm, "btnClose")
            ' &H100 is the Windows key-down message, and wParam carries the key code, here Escape.
            Dim msg As Message = Message.Create(btn.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
            ' The message is processed on the button. With KeyPreview the form sees it as well.
            GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(btn, New Object() {msg})
            ' One Escape both raises NormalClick once and hides the form.
            Assert.Equal(1, intClicks)
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TrayBalloonShowsTheText()
        Using frm As New frmLogin()
            Dim niTray As NotifyIcon = DirectCast(GetType(frmLogin).GetProperty("niTray", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), NotifyIcon)
            frm.ShowBalloonTip("Your device is connected.")
            ' ShowBalloonTip puts the text on the tray icon and makes the icon visible.
            Assert.Equal("Your device is connected.", niTray.BalloonTipText)
            Assert.True(niTray.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EmojiGroupsFillThePanelAndAChoiceIsRaisedAsText()
        Using frm As New frmEmoji()
            Dim strEmoji As String = Nothing
            AddHandler frm.EmojiSelected, Sub(s, e) strEmoji = e.Value
            frm.Show()
            Find(Of Button)(frm, "btnNature").PerformClick()
            Dim pnl As Panel = Find(Of Panel)(frm, "pnlEmojiGroup")
            ' btnNature fills pnlEmojiGroup with 64 emoji controls.
            Assert.Equal(64, pnl.Controls.Count)
            ' Auto close is checked before the choice is made, so the choice also hides the form.
            Find(Of CheckBox)(frm, "cbAutoClose").Checked = True
            Click(pnl.Controls(1))
            ' The second control of the group is raised as the string of code point &H1F401, and
            ' ConvertFromUtf32 gives that string as a surrogate pair.
            Assert.Equal(Char.ConvertFromUtf32(&H1F401), strEmoji)
            Assert.False(frm.Visible)
        End Using
    End Sub

End Class
