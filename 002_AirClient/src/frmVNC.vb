''' <summary>
''' The remote-control window of one device: the device's screen and the mirror tools. frmActionMenu
''' keeps one per device ID; frmAnnotation copies its screen for screenshots.
''' </summary>
Public Class frmVNC
    Inherits Form

    ''' <summary>
    ''' The device's IsOnlineChanged handler is attached in the constructor and removed in
    ''' OnFormClosed, so a closed window stops being called back by this device.
    ''' </summary>
    Private ReadOnly mDevice As AirDevice
    Private ReadOnly mView As AirMirrorView
    ''' <summary>
    ''' Starts at HD. ShowQuality opens its panel with this value checked, and only the OK handler
    ''' replaces it, so a choice lasts across later openings of the panel while this window lives.
    ''' </summary>
    Private mQuality As ScreenshotDefinition = ScreenshotDefinition.HD
    ''' <summary>
    ''' Created by ShowTip on first use and reused until it reports itself disposed; OnFormClosed
    ''' disposes it.
    ''' </summary>
    Private mTip As frmAirMirrorTipOnScreen
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below follow whichever menu ShowActionMenu
    ''' assigns here, whether reused or new.
    ''' </summary>
    Private WithEvents mMenu As frmActionMenu
    Private WithEvents picScreen As PictureBox
    ''' <summary>
    ''' A full-window overlay that is normally hidden; RefreshScreen shows it only while the device
    ''' is offline.
    ''' </summary>
    Private WithEvents ucOffline As ucVNCHintEx

    Public Sub New(ByVal device As AirDevice)
        Me.mDevice = device
        Me.Text = device.DeviceName
        Me.ClientSize = New Size(360, 664)
        Me.picScreen = New PictureBox() With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Black}
        Me.ucOffline = New ucVNCHintEx(New VncHintState()) With {.Dock = DockStyle.Fill, .Visible = False}
        Dim mnuTools As New ToolStripMenuItem("Tools")
        mnuTools.DropDownItems.Add("Quality", Nothing, Sub() Me.ShowQuality())
        mnuTools.DropDownItems.Add("Definition", Nothing, Sub() Me.ShowTool(ucDefinition.GetInstance(device)))
        mnuTools.DropDownItems.Add("Picture settings", Nothing, Sub() Me.ShowTool(ucPictureSetting.GetInstance(device)))
        mnuTools.DropDownItems.Add("Screens", Nothing, Sub() Me.ShowTool(ucWinScreens.GetInstance(device, 0)))
        mnuTools.DropDownItems.Add("Input method", Nothing, Sub() Me.ShowInputSelect())
        mnuTools.DropDownItems.Add("Navigation tip", Nothing, Sub() Me.ShowTip("Navigation"))
        mnuTools.DropDownItems.Add("Recording time", Nothing, Sub() Call New frmScreenRecordingTime().Show(Me))
        mnuTools.DropDownItems.Add("Prompt message", Nothing, Sub() Me.ShowPrompt())
        mnuTools.DropDownItems.Add("Inline window", Nothing, Sub() Call New frmInlineVNC(device, Nothing, TryCast(Me.Owner, IApplication)).Show(Me))
        mnuTools.DropDownItems.Add("Connecting hint", Nothing, Sub() Me.ShowConnecting())
        Dim mnuMain As New MenuStrip()
        mnuMain.Items.Add(New ToolStripMenuItem("Annotate", Nothing, Sub() Me.ShowActionMenu()))
        mnuMain.Items.Add(mnuTools)
        ' ucOffline is added before picScreen, so it lies in front of it when visible. The menu
        ' strip is added last, so it is docked first and takes the top before the two fill
        ' controls share the rest.
        Me.Controls.Add(Me.ucOffline)
        Me.Controls.Add(Me.picScreen)
        Me.Controls.Add(mnuMain)
        Me.MainMenuStrip = mnuMain
        ' Built only after picScreen exists, because the view is given that picture box.
        Me.mView = New AirMirrorView(device, Me.picScreen)
        ' The device may report a change to its online state at any time; RefreshScreen then
        ' redraws the screen and the offline hint.
        AddHandler device.IsOnlineChanged, AddressOf Me.Device_IsOnlineChanged
        ' Reads the screen once now, so the window has an image and the right hint before it is
        ' first shown.
        Me.RefreshScreen()
    End Sub

    <DllImport("user32.dll")>
    Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' The device's server time; the service keeps UTC.
    ''' </summary>
    Public ReadOnly Property NowServerTime As DateTime
        Get
            Return DateTime.UtcNow
        End Get
    End Property

    ''' <summary>
    ''' The screen image the window shows: the device's, or its name drawn when it sends none.
    ''' </summary>
    Public ReadOnly Property ScreenImage As Image
        Get
            Return Me.picScreen.Image
        End Get
    End Property

    ''' <summary>
    ''' Device context of the window's screen image, the source frmAnnotation copies from.
    ''' </summary>
    Public Function GetScreenImageDC() As IntPtr
        ' GetDC gives the client-area device context of the whole window, so it covers the menu
        ' strip and any visible overlay as well as the picture box.
        Return GetDC(Me.Handle)
    End Function

#Region "Screen"

    ''' <summary>
    ''' Reads the device's screen again; an offline device shows the offline hint instead.
    ''' </summary>
    Public Sub RefreshScreen()
        ' GetScreenImage returns Nothing when the service sends no bytes. In that case a 360×640
        ' dark placeholder is drawn with DeviceName centred and word-wrapped, for example the
        ' model, or the id when the device has no name.
        Dim img As Image = Me.mDevice.GetScreenImage()
        If img Is Nothing Then
            img = New Bitmap(360, 640)
            Using g As Graphics = Graphics.FromImage(img)
                g.Clear(Color.FromArgb(40, 40, 40))
                TextRenderer.DrawText(g, Me.mDevice.DeviceName, New Font(Me.Font.FontFamily, 16), New Rectangle(0, 0, 360, 640), Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End Using
        End If
        Me.picScreen.Image = img
        ' Visibility follows Online on every refresh, but the hint's texts and disabled options
        ' are set only on the offline path.
        Me.ucOffline.Visible = Not Me.mDevice.Online
        If Not Me.mDevice.Online Then Me.ucOffline.ChangeUI(New ucVNCHintInfo With {.TopHintVisible = False, .HintText = "The device is offline.", .RetryText = "Retry", .SelectDeviceEnabled = False, .PnlOr = False, .LinkViewSetting = False, .ScreenShotEnabled = False})
    End Sub

    Private Sub Device_IsOnlineChanged(ByVal sender As Object, ByVal e As AirDeviceOnlineStatusArgs)
        ' Update can raise this from a thread other than the UI thread, so the refresh is
        ' marshalled with BeginInvoke. Before the handle exists, BeginInvoke cannot be used and
        ' the event is skipped; the constructor's own RefreshScreen covers that start state.
        If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.RefreshScreen))
    End Sub

    ''' <summary>
    ''' Retry reads the screen again; if the device is still offline, the hint stays up.
    ''' </summary>
    Private Sub ucOffline_Retry(ByVal sender As Object, ByVal e As EventArgs) Handles ucOffline.Retry
        Me.RefreshScreen()
    End Sub

#End Region

#Region "Tools"

    ''' <summary>
    ''' Shows a panel in a small window of its own, owned by this one.
    ''' </summary>
    Private Function ShowPanel(ByVal ctl As Control) As Form
        ' The host window takes the control's current size as its client size, so callers set Size
        ' first (420×340 for the quality panel). Because it is owned by this window, OnFormClosed
        ' closes it.
        Dim frm As New Form() With {.Text = Me.Text, .ClientSize = ctl.Size, .FormBorderStyle = FormBorderStyle.FixedToolWindow, .StartPosition = FormStartPosition.CenterScreen}
        ctl.Dock = DockStyle.Fill
        frm.Controls.Add(ctl)
        frm.Show(Me)
        Return frm
    End Function

    Private Sub ShowTool(ByVal frm As Form)
        ' The tool windows come from GetInstance and may already be open, so they are only shown
        ' when hidden and are always brought to the front.
        If Not frm.Visible Then frm.Show(Me)
        frm.Activate()
    End Sub

    ''' <summary>
    ''' The quality panel; OK keeps the checked quality for the next time.
    ''' </summary>
    Private Sub ShowQuality()
        ' Offers LD, SD and HD, with the last confirmed quality checked.
        Dim ucQuality As New ucAirMirrorSwitchQuality(Me.mQuality, ScreenshotDefinition.LD, ScreenshotDefinition.SD, ScreenshotDefinition.HD) With {.Size = New Size(420, 340)}
        ucQuality.lblTitle.Text = "Picture quality"
        ucQuality.rdbLD.Text = "LD" : ucQuality.rdbSD.Text = "SD" : ucQuality.rdbHD.Text = "HD"
        ucQuality.btnOK.Text = "OK" : ucQuality.btnCancel.Text = "Cancel"
        Dim frm As Form = Me.ShowPanel(ucQuality)
        AddHandler ucQuality.OnOK, Sub()
                                       Me.mQuality = ucQuality.Quality
                                       frm.Close()
                                   End Sub
        AddHandler ucQuality.OnCancel, Sub() frm.Close()
    End Sub

    ''' <summary>
    ''' The input-method card; it follows the main window's device events.
    ''' </summary>
    Private Sub ShowInputSelect()
        ' The owner is passed only if it is an IApplication; otherwise the card gets Nothing.
        Dim ucSelect As New ucImeMirrorSelect(TryCast(Me.Owner, IApplication), Me.mDevice)
        Dim frm As Form = Me.ShowPanel(ucSelect)
        ' The card closes as soon as the selection changes; there is no OK step.
        AddHandler ucSelect.SelectedChanged, Sub() frm.Close()
    End Sub

    ''' <summary>
    ''' The tip over the screen; a click on it, or closing this window, puts it away.
    ''' </summary>
    Private Sub ShowTip(ByVal strText As String)
        ' A new tip is created only when none exists or the last one is disposed. Its click
        ' handler reads mTip when the click happens, so it closes the current tip.
        If Me.mTip Is Nothing OrElse Me.mTip.IsTipDisposed Then
            ' The tip's width is taken from the picture box when the tip is created; later calls
            ' reuse that size.
            Me.mTip = New frmAirMirrorTipOnScreen() With {.StartPosition = FormStartPosition.Manual, .TipSize = New Size(Me.picScreen.Width, 48)}
            AddHandler Me.mTip.OnTipClicked, Sub() Me.mTip.CloseTip()
        End If
        Me.mTip.SetText(strText)
        ' The tip is placed on each call at the screen's top-left in screen coordinates, so it
        ' follows the window if it was moved between calls.
        Me.mTip.Location = Me.picScreen.PointToScreen(Point.Empty)
        Me.mTip.Show()
    End Sub

    Private Sub ShowPrompt()
        Dim frm As New frmPromptMessage()
        ' A 32-pixel strip as wide as the client area, placed in screen coordinates just below the
        ' menu strip.
        frm.SetPromptMessage(New Size(Me.ClientSize.Width, 32), Me.PointToScreen(New Point(0, Me.MainMenuStrip.Bottom)), PromptMessageState.Mini)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The connecting hint with its moving cloud; Retry reads the screen again.
    ''' </summary>
    Private Sub ShowConnecting()
        Dim ucHint As New ucVNCHint1(New VncHintState()) With {.TopHintText = Me.mDevice.DeviceName, .HintText = "Connecting", .RetryText = "Retry"}
        Dim frm As Form = Me.ShowPanel(ucHint)
        ' The cloud starts moving once the hint is shown; Retry stops it before refreshing and
        ' closing.
        ucHint.StartMoveCloud(False)
        AddHandler ucHint.Retry, Sub()
                                     ucHint.StopMoveCloud()
                                     Me.RefreshScreen()
                                     frm.Close()
                                 End Sub
    End Sub

#End Region

#Region "Action menu"

    ''' <summary>
    ''' The device's action menu beside the window; its screenshot, save-as and copy entries are
    ''' answered with the annotation, a PNG file and the clipboard.
    ''' </summary>
    Private Sub ShowActionMenu()
        ' Reuses the menu already kept for this device, else creates one. Assigning the WithEvents
        ' field moves the Handles bindings to that menu.
        Me.mMenu = If(frmActionMenu.GetActionMenu(Me.mDevice), frmActionMenu.NewActionMenu(Me.mDevice))
        ' Placed against this window's right edge, with its top aligned to this window's top.
        Me.mMenu.Location = New Point(Me.Right, Me.Top)
        If Not Me.mMenu.Visible Then Me.mMenu.Show(Me)
    End Sub

    Private Sub mMenu_ScreenshotClick(ByVal sender As Object, ByVal e As EventArgs) Handles mMenu.ScreenshotClick
        frmAnnotation.ShowAnnotation(Me)
    End Sub

    Private Sub mMenu_SaveAsClick(ByVal sender As Object, ByVal e As EventArgs) Handles mMenu.SaveAsClick
        ' The suggested file name is NowServerTime converted to local time and formatted by
        ' ToResponseFormat(""), plus ".png".
        Using dlg As New SaveFileDialog() With {.Filter = "PNG(*.PNG)|*.png", .FileName = quameVik.Utils.GetCurrentTimeInLocalTimeZone(Me.NowServerTime).ToResponseFormat("") & ".png"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then frmAnnotation.GetScreenshotImage(Me).Save(dlg.FileName, Imaging.ImageFormat.Png)
        End Using
    End Sub

    Private Sub mMenu_SaveToClip(ByVal sender As Object, ByVal e As EventArgs) Handles mMenu.SaveToClip
        Common.CopyImageToClipboard(frmAnnotation.GetScreenshotImage(Me))
    End Sub

#End Region

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' dicCloneDevices keeps one window per device ID. An earlier window for the same device is
        ' closed first, so the Add below does not fail on a duplicate key.
        If frmActionMenu.dicCloneDevices.ContainsKey(Me.mDevice.DeviceId) Then frmActionMenu.CloseCloneDevice(Me.mDevice.DeviceId)
        frmActionMenu.dicCloneDevices.Add(Me.mDevice.DeviceId, Me)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler Me.mDevice.IsOnlineChanged, AddressOf Me.Device_IsOnlineChanged
        If Me.mTip IsNot Nothing Then Me.mTip.Dispose()
        ' This closes the panels, tools and prompts this window owns. OwnedForms returns an array,
        ' so closing forms during the loop does not disturb it.
        For Each frm As Form In Me.OwnedForms
            frm.Close()
        Next
        Dim frmOpen As frmVNC = Nothing
        ' Cleans up only if the registration still points at this window. If a newer window for
        ' the same device has replaced it, the newer window's entry and menu are left alone.
        If frmActionMenu.dicCloneDevices.TryGetValue(Me.mDevice.DeviceId, frmOpen) AndAlso frmOpen Is Me Then
            frmActionMenu.CloseCloneDevice(Me.mDevice.DeviceId, True)
            frmActionMenu.RemoveMenu(Me.mDevice)
        End If
        MyBase.OnFormClosed(e)
    End Sub

End Class
