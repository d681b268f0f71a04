' Shows a rotating carousel of banner images taken from the config entries whose type is "banner",
' with one radio-style dot per banner under the picture. RefreshAd rebuilds the dots and starts
' the switch timer. The timer and the arrow buttons move currentIndex and check a dot by name; the
' dot's CheckedChanged handler then calls showContent, which loads that banner from the image
' cache or decodes its bytes and shows it. Three links open, show a QR panel for, or copy the same
' web address. A second timer polls the mouse so the arrows appear only over the panel.
Imports quameVik
Imports quameVik.Components

Public Class ucAdvertisement
    Public Event Back As EventHandler

    ''' <summary>
    ''' Index of the banner on screen, or -1 when none is loaded; showContent skips loading when
    ''' asked for this same index.
    ''' </summary>
    Private currentIndex As Integer
    ''' <summary>
    ''' One dot per banner, in banner order; each dot's Tag holds that banner's raw image data.
    ''' Nothing while no banners are loaded.
    ''' </summary>
    Private _dots As List(Of tbRadioButton)

    Sub New(advertisments As List(Of Android.AirStoreConfig))
        InitializeComponent()
        RefreshAd(advertisments)

        Me.picMain.Left = 0
        Me.picMain.Top = 0

        ' Anchors the panel to the control's bottom-right corner, clamped at 0: a 400-wide control
        ' with a 300-wide panel puts it at left 100, and a wider panel stays at 0.
        pnlMain.Left = Math.Max(0, (Me.Width - pnlMain.Width))
        pnlMain.Top = Math.Max(0, (Me.Height - pnlMain.Height))

        ' The arrows stick out 2 pixels past the panel's edges and are centred vertically; the
        ' Double from "/" is rounded when it is assigned to an Integer coordinate.
        Me.btnPre.Location = New Point(-2, (pnlMain.Height - Me.btnPre.Height) / 2)
        Me.btnNext.Location = New Point(pnlMain.Width - Me.btnNext.Width + 2, (pnlMain.Height - Me.btnPre.Height) / 2)

        Me.pnlAd.Left = 0
        Me.pnlAd.Top = 109
        pnlAd.Width = Me.picMain.Width

        ' The links get their address while their text is still empty, so the link spans the text.
        For Each lnk As LinkLabel In New LinkLabel() {Me.lnkDownload, Me.lnkQRCode, Me.lnkCopy}
            setupQR(lnk, "www.product.example")
        Next
        Me.lnkDownload.Text = "Get"
        Me.lnkQRCode.Text = "QR"
        Me.lnkCopy.Text = "Copy"
        ' The handler takes MouseEventArgs but MouseEnter supplies plain EventArgs, so the lambda
        ' passes Nothing instead.
        AddHandler Me.pnlMain.MouseEnter, Sub(c, e) pnlMain_MouseEnter(c, Nothing)
        AddHandler Me.lnkDownload.LinkClicked, AddressOf lnkClick
        ' This link toggles the QR panel rather than opening its address.
        AddHandler Me.lnkQRCode.LinkClicked, Sub(c, e) pnlQrCode.Visible = Not pnlQrCode.Visible
        AddHandler Me.lnkCopy.LinkClicked, AddressOf lnkCopyClick
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the dot being unchecked and for the one being checked; only
    ''' the checked one loads a banner.
    ''' </summary>
    Private Sub dot_CheckedChanged(sender As Object, e As EventArgs)
        Dim dot = CType(sender, tbRadioButton)
        If dot.Checked Then
            ' Each dot is named "dot" plus its index, and the index is parsed back out of that
            ' name here and found again by name in the timer and button handlers, so renaming dots
            ' breaks navigation.
            ' The timer and the arrows move currentIndex before they check a dot, so -1 makes
            ' showContent load the dot's banner.
            currentIndex = -1
            showContent(Integer.Parse(dot.Name.Replace("dot", "")))
        End If
    End Sub

    ''' <summary>
    ''' True shows the title, tip, pictures and all three links; False only hides the QR panel and
    ''' leaves those controls as they are.
    ''' </summary>
    Private Sub showQrCode(val As Boolean)
        If val Then
            Me.lnkTitle.Visible = val
            Me.lnkTip.Visible = val

            Me.picDown.Visible = val
            Me.lnkHowToUse.Visible = val
            Me.picDownload.Visible = val
            Me.picQRCode.Visible = val
            Me.picCopy.Visible = val

            Me.lnkDownload.Visible = val
            Me.lnkQRCode.Visible = val
            Me.lnkCopy.Visible = val
        Else
            pnlQrCode.Visible = False
        End If
    End Sub

    Private Sub setupQR(link As LinkLabel, value As String)
        Dim downloadlink As String = value
        If Not (downloadlink.StartsWith("http://") OrElse downloadlink.StartsWith("https://")) Then
            downloadlink = "http://" & downloadlink
        End If

        link.Links.Clear()
        link.Links.Add(link.Text.Length, downloadlink.Length, downloadlink)
    End Sub

    Private Sub showDown()
        ' Stopping the mouse timer freezes the arrows' visibility while the panel is hidden.
        tmrMouseLocation.Enabled = False
        Me.pnlMain.Visible = False
    End Sub

    Private Sub lnkClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Back is raised before the address is handed to Process.Start.
        RaiseEvent Back(Me, New EventArgs)
        System.Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

    ''' <summary>
    ''' Old dots are removed and disposed first. With banners, it lays out new dots and shows the
    ''' first one. With none, it clears the picture and stops the switch timer.
    ''' </summary>
    Public Sub RefreshAd(advertisments As List(Of Android.AirStoreConfig))
        Dim banners = advertisments.Where(Function(b) b.type = "banner").ToList
        Me.currentIndex = -1
        If _dots IsNot Nothing Then
            For Each oldDot As tbRadioButton In _dots
                Me.pnlDot.Controls.Remove(oldDot)
                oldDot.Dispose()
            Next
            _dots = Nothing
        End If
        If (Not banners Is Nothing AndAlso banners.Count > 0) Then
            _dots = New List(Of tbRadioButton)
            Me.pnlDot.BackColor = Color.White
            ' Dots are 11 px wide and 15 px apart, centred in pnlDot. Example: 3 banners in a 100
            ' px panel give (100 - 41) / 2 = 29.5, which rounds to 30, so the dots sit at 30, 45
            ' and 60.
            Dim imgPoint_Left As Integer = (Me.pnlDot.Width - ((banners.Count - 1) * 15 + 11)) / 2
            For x = 0 To banners.Count - 1
                Dim dot As New tbRadioButton With {.BackColor = pnlDot.BackColor, .Size = New Drawing.Size(11, 11), .Location = New Point(x * 15 + imgPoint_Left, 3), .CheckedImage = My.Resources.circle_operate,
                                                   .Image = My.Resources.circle_no_operate}
                dot.Name = "dot" & x
                dot.Tag = banners(x).data
                dot.Cursor = Cursors.Hand

                AddHandler dot.CheckedChanged, AddressOf dot_CheckedChanged
                Me.pnlDot.Controls.Add(dot)
                _dots.Add(dot)
            Next
            ' This loads because currentIndex was just reset to -1. No dot is checked yet, so the
            ' first tick moves on to dot 1.
            showContent(0)
            If Not tmrSwitch.Enabled Then
                tmrSwitch.Start()
            End If
        Else
            Me.pnlAd.BackColor = Color.Transparent
            Me.lnkTitle.Visible = False
            Me.lnkTip.Visible = False

            Me.pnlDot.BackColor = pnlMain.BackColor
            Me.picMain.Image = Nothing

            If tmrSwitch.Enabled Then
                tmrSwitch.Stop()
            End If
        End If
    End Sub

    Private Sub tmrSwitch_Tick(sender As Object, e As EventArgs) Handles tmrSwitch.Tick
        If tmrSwitch.Enabled Then
            currentIndex = currentIndex + 1
            ' Wraps past the end: with 3 banners, index 2 becomes 3 and resets to 0. The negative
            ' test covers the -1 start.
            If (currentIndex < 0) OrElse (currentIndex > _dots.Count - 1) Then currentIndex = 0
            ' Checking the dot raises CheckedChanged, which does the actual loading; Find with
            ' False searches only pnlDot's direct children.
            CType(pnlDot.Controls.Find("dot" & currentIndex, False)(0), tbRadioButton).Checked = True
        End If

    End Sub

    Private Sub showContent(index As Integer)
        If currentIndex <> index Then
            currentIndex = index
            If Not picMain.Image Is Nothing Then
                ' The old image is disposed and cleared before it is replaced, so a banner that
                ' cannot be read leaves no disposed image to paint. picMain holds a resized copy
                ' made below, so nothing else shares it.
                picMain.Image.Dispose()
                picMain.Image = Nothing
            End If

            Dim img As Image
            Dim imgBu As New ImageBuffer
            ' A cached image is used when the Tag has one. Otherwise the bytes are decoded by
            ' ScreenShot.GetImage and cached, provided the Tag is not Nothing.
            If Not _dots(index).Tag Is Nothing AndAlso imgBu.imageExisted(_dots(index).Tag) Then
                img = imgBu.ImageFromCache(_dots(index).Tag)
            Else
                img = Android.ScreenShot.GetImage(CType(_dots(index).Tag, Byte()))
                If Not _dots(index).Tag Is Nothing Then
                    imgBu.SaveImage(_dots(index).Tag, img)
                End If
            End If
            If Not img Is Nothing Then
                ' Each side is capped at the panel size: an 800x300 banner in a 600x250 panel
                ' becomes 600x250, while a smaller banner keeps its size.
                Me.picMain.Image = img.Resize(Math.Min(Me.pnlMain.Width, img.Width), Math.Min(Me.pnlMain.Height, img.Height), True)
                ' The resized copy, blurred, fills the panel background behind the banner; the
                ' source stays in the image cache.
                If Me.pnlMain.BackgroundImage IsNot Nothing Then Me.pnlMain.BackgroundImage.Dispose()
                Me.pnlMain.BackgroundImage = Me.picMain.Image.GaussianBlur(10)
            End If
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs)
        RaiseEvent Back(Me, e)
    End Sub

    Private Sub picMain_MouseClick()
        RaiseEvent Back(Me, New EventArgs)
        System.Diagnostics.Process.Start("http://www.product.example")
    End Sub

    Private Sub btnPre_Click(sender As Object, e As EventArgs) Handles btnPre.Click
        ' The timer is stopped and restarted so that a manual move gets a full interval before the
        ' next automatic switch.
        Me.tmrSwitch.Stop()
        currentIndex = currentIndex - 1
        ' Wraps backwards: from index 0, -1 resets to the last dot.
        If (currentIndex < 0) OrElse (currentIndex > _dots.Count - 1) Then currentIndex = _dots.Count - 1
        CType(pnlDot.Controls.Find("dot" & currentIndex, False)(0), tbRadioButton).Checked = True
        Me.tmrSwitch.Start()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Me.tmrSwitch.Stop()
        currentIndex = currentIndex + 1
        If (currentIndex < 0) OrElse (currentIndex > _dots.Count - 1) Then currentIndex = 0
        CType(pnlDot.Controls.Find("dot" & currentIndex, False)(0), tbRadioButton).Checked = True
        Me.tmrSwitch.Start()
    End Sub

    Private Sub pnlMain_MouseEnter(sender As Object, e As MouseEventArgs)
        ' The small QR image is copied into the large QR picture before the controls are shown.
        Me.picBigQR.Image = picQRCode.Image
        showQrCode(True)
    End Sub

    Private Sub pnlMain_MouseLeave(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub lnkHowClick(sender As Object, e As EventArgs)
        showDown()
    End Sub

    Private Sub lnkCopyClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Copies the address that setupQR stored on the link.
        Clipboard.SetText(e.Link.LinkData)
    End Sub

    Private Sub picDown_Click(sender As Object, e As EventArgs) Handles picDown.Click
        RaiseEvent Back(Me, e)
    End Sub

    Private Sub Link_MouseEnter(sender As Object, e As EventArgs)
        pnlMain.Focus()
    End Sub

    Private Sub Connect_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub tmrMouseLocation_Tick(sender As Object, e As EventArgs) Handles tmrMouseLocation.Tick
        ' Polls the cursor against the panel instead of using leave events. The arrows show only
        ' when there is more than one banner to move between.
        If pnlMain.ClientRectangle.Contains(pnlMain.PointToClient(MousePosition)) Then
            Me.btnPre.Visible = (Not _dots Is Nothing AndAlso _dots.Count > 1)
            Me.btnNext.Visible = (Not _dots Is Nothing AndAlso _dots.Count > 1)
        Else
            Me.btnPre.Visible = False
            Me.btnNext.Visible = False
        End If

    End Sub

End Class
