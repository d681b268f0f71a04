' Implements a custom message box form. The shared Show overloads fill in defaults and all end in
' DoShow, which builds the form, places it over the owner, shows it modally or not, and returns
' the chosen DialogResult along with the checkbox state through a ByRef flag. The constructor
' keeps a supported button set, fills the title, message, icon, optional image and link, then
' creates one button per result, each tagged with its DialogResult, and an optional checkbox, and
' finally sizes the window to its measured content. Clicking a button copies its tag into the
' form's DialogResult. The box most recently shown is kept in a shared field so CloseMe can close
' it from elsewhere.
Imports quameVik.Components
Imports quameVik.CoreFoundation
Imports quameVik.Android

Public Class tbMessageBox

#Region "私有成员"

    ''' <summary>
    ''' Created only when a checkbox caption is given (see CreateCheckBox), so it stays Nothing
    ''' otherwise; RefreshLayout and IsChecked both test for that.
    ''' </summary>
    Private WithEvents tbCheckBoxDis As quameVik.Components.tbCheckBox = Nothing

    ''' <summary>
    ''' The button set actually shown; the constructor keeps only OKCancel, AbortRetryIgnore, YesNo,
    ''' YesNoCancel and RetryCancel and turns any other value into OK.
    ''' </summary>
    Private MyButtons As MessageBoxButtons = MessageBoxButtons.OK
    Private MyIcon As tbMessageBoxIcon = tbMessageBoxIcon.None
    ''' <summary>
    ''' Read by SetButtonTextAndWidth to pick which button takes Enter and the initial focus.
    ''' </summary>
    Private DefaultButtoneValue As MessageBoxDefaultButton

    Private _intCountDown As Integer = 0 ' 倒计时时间
    Private _intCountDownBtnIndex As Integer = 0 ' 倒计时与第几个按钮绑定
    Private _countDownDialogResult As DialogResult = DialogResult.OK '默认点击哪个按钮

#End Region

    ''' <summary>
    ''' Holds the box most recently shown (set in OnShown) so the shared CloseMe can reach it; it is
    ''' not cleared when that box closes, which is why CloseMe checks IsDisposed and Visible first.
    ''' </summary>
    Public Shared OBJ_tbMessageBox As tbMessageBox

    ''' <summary>
    ''' False when no checkbox was created. DoShow reads this after the box is shown and hands it
    ''' back through the caller's ByRef flag.
    ''' </summary>
    Friend ReadOnly Property IsChecked As Boolean
        Get
            Return Me.tbCheckBoxDis IsNot Nothing AndAlso Me.tbCheckBoxDis.Checked
        End Get
    End Property

    ''' <summary>
    ''' The shorter constructors chain down to the full one: this one passes through the 14- and
    ''' 15-argument forms, ending with no checkbox, image or link, a countdown of 0 and a 500 px
    ''' text width limit.
    ''' </summary>
    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton)
        Me.New(text, caption, buttons, icon, defaultButton, "", False, Nothing, False, Nothing, "", "", "", Nothing)
    End Sub

    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean)
        Me.New(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, Nothing, False, Nothing, "", "", "", Nothing)
    End Sub

    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String())
        Me.New(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, False, Nothing, "", "", "", Nothing)
    End Sub

    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer())
        Me.New(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, False, Nothing, "", "", "", arrButtonWidth)
    End Sub

    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal blnDelFile As Boolean, ByVal imgInMessageBootom As Image, ByVal linkInfo As String, ByVal linkText As String, ByVal linkUrl As String, ByVal arrButtonWidth As Integer())
        Me.New(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, blnDelFile, imgInMessageBootom, linkInfo, linkText, linkUrl, arrButtonWidth, 0)
    End Sub

    ''' <summary>
    ''' Supplies 500 as the message's maximum text width before reaching the full constructor.
    ''' </summary>
    Public Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal blnDelFile As Boolean, ByVal imgInMessageBootom As Image, ByVal linkInfo As String, ByVal linkText As String, ByVal linkUrl As String, ByVal arrButtonWidth As Integer(), ByVal intCountDown As Integer)
        Me.New(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, blnDelFile, imgInMessageBootom, linkInfo, linkText, linkUrl, arrButtonWidth, 500, intCountDown)
    End Sub

    ''' <summary>
    ''' blnChecked is only read here, to seed the checkbox; the final state comes back through
    ''' IsChecked. Everything is built and measured in the constructor, so the form has its final
    ''' size before it is shown, which DoShow relies on when it centers the box over a frmPng owner.
    ''' </summary>
    Public Sub New(ByVal text As String,
                   ByVal caption As String,
                   ByVal buttons As MessageBoxButtons,
                   ByVal icon As tbMessageBoxIcon,
                   ByVal defaultButton As MessageBoxDefaultButton,
                   ByVal strCheckText As String,
                   ByRef blnChecked As Boolean,
                   ByVal arrButtonText As String(),
                   ByVal blnDelFile As Boolean,
                   ByVal imgInMessageBootom As Image,
                   ByVal linkInfo As String,
                   ByVal linkText As String,
                   ByVal linkUrl As String,
                   ByVal arrButtonWidth As Integer(),
                   ByVal intMaxTextSize As Integer,
                   ByVal intCountDown As Integer,
                   Optional arrServerDefinedButtons As List(Of AirServerDefinedErrMsgButtonEvent) = Nothing,
                   Optional intCountDownBtnIndex As Integer = 0,
                   Optional countDownDialogResult As DialogResult = DialogResult.OK)
        InitializeComponent()

        ' Any MessageBoxButtons value not listed here falls back to a single OK button.
        Select Case buttons
            Case MessageBoxButtons.OKCancel, MessageBoxButtons.AbortRetryIgnore, MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel, MessageBoxButtons.RetryCancel
                MyButtons = buttons
            Case Else
                MyButtons = MessageBoxButtons.OK
        End Select

        DefaultButtoneValue = defaultButton

        ' A countdown of 0 is the default. The countdown is tied to the button at
        ' _intCountDownBtnIndex, and _countDownDialogResult is the result it stands for.
        Me._intCountDown = intCountDown
        Me._intCountDownBtnIndex = intCountDownBtnIndex
        Me._countDownDialogResult = countDownDialogResult

        ' The caption is the title; the text wraps at intMaxTextSize. linkText is the clickable
        ' part after linkInfo and opens linkUrl.
        Me.Text = caption
        Me.lblTitle.Text = caption
        Me.lblMessage.Text = text
        ' A height of 0 leaves the label's height unlimited, so long text wraps at intMaxTextSize
        ' and grows downward; RefreshLayout measures against this same width.
        Me.lblMessage.MaximumSize = New Size(intMaxTextSize, 0)
        Me.MyIcon = icon
        ' Must follow the MyIcon assignment, since GetIconImage reads it.
        Me.picIcon.Image = Me.GetIconImage()
        Me.picImage.Image = imgInMessageBootom
        ' picImage is laid out and shown only when an image was passed.
        Me.picImage.Visible = imgInMessageBootom IsNot Nothing
        If Not String.IsNullOrEmpty(linkText) Then
            Me.lnkLink.Text = linkInfo & linkText
            Me.lnkLink.Links.Clear()
            ' Example: linkInfo "Read " and linkText "more" give the text "Read more", with the
            ' clickable range starting at index 5 for 4 characters and carrying linkUrl as its
            ' LinkData. Len returns 0 for a Nothing linkInfo, where .Length would throw.
            Me.lnkLink.Links.Add(Len(linkInfo), linkText.Length, linkUrl)
        End If
        ' Order matters: the buttons and the checkbox must exist before RefreshLayout measures the
        ' rows and the total button width.
        Me.SetButtonTextAndWidth(arrButtonText, arrButtonWidth)
        Me.CreateCheckBox(strCheckText, blnChecked)
        Me.RefreshLayout()

    End Sub

    ''' <summary>
    ''' Handler that re-places the buttons when the button region is resized, keeping them against
    ''' its right edge.
    ''' </summary>
    Private Sub buttonRegionSizeChange(sender As Object, e As EventArgs)

        Me.RefreshBottomButtons()

    End Sub

    ''' <summary>
    ''' None gives no image, which hides picIcon and moves the message to x = 20 in RefreshLayout.
    ''' Hand and Stop share the error icon, Exclamation shares the warning icon, and any value not
    ''' listed falls through to the information icon.
    ''' </summary>
    Private Function GetIconImage() As Image
        Select Case Me.MyIcon
            Case tbMessageBoxIcon.None
                Return Nothing
            Case tbMessageBoxIcon.Error, tbMessageBoxIcon.Hand, tbMessageBoxIcon.Stop
                Return SystemIcons.Error.ToBitmap()
            Case tbMessageBoxIcon.Exclamation, tbMessageBoxIcon.Warning
                Return SystemIcons.Warning.ToBitmap()
            Case tbMessageBoxIcon.Question
                Return SystemIcons.Question.ToBitmap()
            Case Else
                Return SystemIcons.Information.ToBitmap()
        End Select
    End Function

    ''' <summary>
    ''' Builds one dialog button. Its width is the Width that GetStringPixsByWidth returns for the
    ''' text with 85 as its width argument, plus 30 px. SetButtonTextAndWidth may override that
    ''' width afterwards. The DialogResult is boxed into Tag so Button_Click can return it without a
    ''' lookup, while the tag argument goes into Description_Row instead.
    ''' </summary>
    Private Function CreateSpecialButton(ByVal text As String, ByVal buttonColor As Color, ByVal buttonImage As Image, ByVal DisplayImageState As ImageState, ByVal result As DialogResult, Optional ByVal tag As String = "") As tbButton

        Dim myButton As New tbButton
        myButton.BackColor = Color.Transparent
        myButton.FlatAppearance.MouseDownBackColor = Color.Transparent
        myButton.FlatAppearance.MouseOverBackColor = Color.Transparent
        myButton.Font = New Font("Microsoft YaHei", 9, FontStyle.Regular Or FontStyle.Bold)
        myButton.FlatStyle = FlatStyle.System
        myButton.Margin = New Padding(0)
        myButton.Description_Row = tag
        myButton.Width = GetStringPixsByWidth(Me.Font, text, 85).Width + 30
        myButton.Tag = result
        myButton.Cursor = Cursors.Hand
        myButton.Text = text
        myButton.SetValue_FontColor(buttonColor)

        myButton.SetValue_Image(buttonImage)
        myButton.ImgState = DisplayImageState
        myButton.UseVisualStyleBackColor = True

        ' Every button shares one Click handler; the Tag set above is what tells them apart.
        AddHandler myButton.Click, AddressOf Me.Button_Click

        myButton.Padding = New Padding(3, 0, 3, 0)
        ' Fixed height; RefreshBottomButtons centers buttons vertically from it. For example, a 55
        ' px panel gives a top of 10.
        myButton.Height = 35

        Return myButton

    End Function

    ''' <summary>
    ''' The Tag must hold a DialogResult, as CreateSpecialButton sets it. On a modal box, assigning
    ''' DialogResult ends ShowDialog, and DoShow then reads this same value as its result.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.DialogResult = CType(CType(sender, Control).Tag, DialogResult)
    End Sub

    ''' <summary>
    ''' Adds the buttons MyButtons asks for, left to right. A text or width the caller gives for a
    ''' position replaces the default text or measured width; the default button takes Enter.
    ''' </summary>
    Private Sub SetButtonTextAndWidth(ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer())
        ' One entry per button, in on-screen order; the index i ties each result to the same
        ' position in arrButtonText and arrButtonWidth.
        Dim arrResult As DialogResult()
        Select Case MyButtons
            Case MessageBoxButtons.OKCancel : arrResult = {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore : arrResult = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MessageBoxButtons.YesNo : arrResult = {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.YesNoCancel : arrResult = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.RetryCancel : arrResult = {DialogResult.Retry, DialogResult.Cancel}
            Case Else : arrResult = {DialogResult.OK}
        End Select

        For i As Integer = 0 To arrResult.Length - 1
            ' The default caption comes from Language.T keyed by the enum name, such as "OK" or
            ' "Cancel".
            Dim strText As String = Me.Language.T(arrResult(i).ToString())
            ' A caller's text wins only if the array reaches this index and the entry is
            ' non-empty; shorter arrays and empty entries keep the default. Example: YesNoCancel
            ' with {"Save", ""} gives Save, then the default No and Cancel texts.
            If arrButtonText IsNot Nothing AndAlso i < arrButtonText.Length AndAlso Not String.IsNullOrEmpty(arrButtonText(i)) Then strText = arrButtonText(i)
            Dim btn As tbButton = Me.CreateSpecialButton(strText, Color.Black, Nothing, ImageState.OneState, arrResult(i))
            ' Widths of 0 or less, and missing entries, keep the measured width.
            If arrButtonWidth IsNot Nothing AndAlso i < arrButtonWidth.Length AndAlso arrButtonWidth(i) > 0 Then btn.Width = arrButtonWidth(i)
            ' Controls are added in result order, so pnlButtons.Controls(i) matches arrResult(i);
            ' RefreshBottomButtons and RefreshLayout walk this same order.
            Me.pnlButtons.Controls.Add(btn)
            ' Button1 is 0, Button2 256, Button3 512.
            If i = CInt(DefaultButtoneValue) \ 256 Then
                ' Example: YesNoCancel with Button2 gives index 1, so No takes Enter. A default
                ' past the last button, such as Button3 with OKCancel, sets no AcceptButton at
                ' all.
                Me.AcceptButton = btn
                Me.ActiveControl = btn
            End If
        Next
    End Sub

    ''' <summary>
    ''' Nothing or empty text means no checkbox, leaving tbCheckBoxDis Nothing and IsChecked False;
    ''' otherwise its PreferredSize becomes its row size in RefreshLayout.
    ''' </summary>
    Private Sub CreateCheckBox(ByVal strCheckText As String, ByVal blnChecked As Boolean)
        If String.IsNullOrEmpty(strCheckText) Then Return
        Me.tbCheckBoxDis = New quameVik.Components.tbCheckBox() With {.Text = strCheckText, .Checked = blnChecked, .AutoSize = True}
        Me.Controls.Add(Me.tbCheckBoxDis)
    End Sub

    ''' <summary>
    ''' Right-aligns the buttons in the button region, 10 px apart.
    ''' </summary>
    Private Sub RefreshBottomButtons()
        ' Walks the buttons from last to first, so each one is placed to the left of the one after
        ' it. Example: a 360 px wide panel with OK (80) and Cancel (100) puts Cancel at 250 and OK
        ' at 160, leaving a 10 px gap after each.
        Dim intLeft As Integer = Me.pnlButtons.Width
        For i As Integer = Me.pnlButtons.Controls.Count - 1 To 0 Step -1
            Dim btn As Control = Me.pnlButtons.Controls(i)
            intLeft -= btn.Width + 10
            ' Integer division centers the button vertically; an odd leftover pixel goes below it.
            btn.Location = New Point(intLeft, (Me.pnlButtons.Height - btn.Height) \ 2)
        Next
    End Sub

    ''' <summary>
    ''' The icon left of the text; the image, link and checkbox in rows under it; the window takes
    ''' the size of its content, at least 360 px wide.
    ''' </summary>
    Private Sub RefreshLayout()
        ' 64 leaves room for the icon to the left of the text; without an icon the text starts at
        ' 20.
        Dim intLeft As Integer = If(Me.picIcon.Image Is Nothing, 20, 64)
        Me.picIcon.Visible = Me.picIcon.Image IsNot Nothing
        ' The label is sized to its measured text plus 4 px in width and height, at a fixed top of
        ' 48.
        Me.lblMessage.Bounds = New Rectangle(New Point(intLeft, 48), GetStringPixsByWidth(Me.lblMessage.Font, Me.lblMessage.Text, Me.lblMessage.MaximumSize.Width) + New Size(4, 4))
        ' Rows start 12 px below whichever is lower, the text or the icon, so a short one-line
        ' message still clears a taller icon.
        Dim intTop As Integer = Math.Max(Me.lblMessage.Bottom, If(Me.picIcon.Image Is Nothing, 0, Me.picIcon.Bottom)) + 12
        Dim intRight As Integer = Me.lblMessage.Right

        Dim lstRows As New List(Of Control)
        If Me.picImage.Image IsNot Nothing Then lstRows.Add(Me.picImage)
        ' lnkLink joins the rows only when its text is non-empty.
        If Me.lnkLink.Text.Length > 0 Then lstRows.Add(Me.lnkLink)
        If Me.tbCheckBoxDis IsNot Nothing Then lstRows.Add(Me.tbCheckBoxDis)
        For Each ctl As Control In lstRows
            ' The image row takes the image's own size, and the link and checkbox rows take their
            ' PreferredSize. Each row starts 8 px below the previous one, and intRight grows to
            ' the widest row.
            ctl.Bounds = New Rectangle(New Point(intLeft, intTop), If(ctl Is Me.picImage, Me.picImage.Image.Size, ctl.PreferredSize))
            intTop = ctl.Bottom + 8
            intRight = Math.Max(intRight, ctl.Right)
        Next

        ' Uses the same spacing as RefreshBottomButtons: 10 px, plus each button's width and a 10
        ' px gap. Example: buttons of 80 and 100 need 210 px. If the panel is as wide as the
        ' client area, the first button then starts 10 px from the left.
        Dim intButtons As Integer = 10
        For Each btn As Control In Me.pnlButtons.Controls
            intButtons += btn.Width + 10
        Next
        ' The width is the largest of 360, the widest content plus a 20 px right margin, and the
        ' button row. Example: a message ending at x = 364 gives 384, which beats 360 and 210. The
        ' height stacks the content and then the button panel.
        Me.ClientSize = New Size(Math.Max(360, Math.Max(intRight + 20, intButtons)), intTop + Me.pnlButtons.Height)
        ' Runs after ClientSize is set, so the button positions come from the panel width as it
        ' stands after the resize.
        Me.RefreshBottomButtons()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)

    End Sub

    Protected Overrides Sub OnResize(e As System.EventArgs)
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' Recorded on show rather than in the constructor, so CloseMe only reaches a box that has been
    ''' displayed; a later box replaces an earlier one.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        tbMessageBox.OBJ_tbMessageBox = Me
    End Sub

    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        ' Width - 1 and Height - 1 are used because DrawRectangle covers one pixel beyond the
        ' given size; this keeps the silver border inside the window.
        pe.Graphics.DrawRectangle(Pens.Silver, 0, 0, Me.Width - 1, Me.Height - 1)
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)

    End Sub

#Region " mesg +命令功能 "
    ''' <summary>
    ''' Closing without setting DialogResult leaves a modal box with Cancel as its result.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub LinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' LinkData holds the linkUrl set in the constructor; Process.Start hands it to the shell,
        ' which opens it with its default handler.
        System.Diagnostics.Process.Start(CStr(e.Link.LinkData))
    End Sub
#End Region

    ''' <summary>
    ''' Closes the last shown box from anywhere, but only if it still exists and is visible;
    ''' otherwise does nothing.
    ''' </summary>
    Public Shared Sub CloseMe()
        If Not tbMessageBox.OBJ_tbMessageBox Is Nothing AndAlso Not tbMessageBox.OBJ_tbMessageBox.IsDisposed AndAlso tbMessageBox.OBJ_tbMessageBox.Visible Then
            tbMessageBox.OBJ_tbMessageBox.Close()
        End If

    End Sub

#Region "重载函数,扩展各种窗口,使用函数代码区"

    ''' <summary>
    ''' Every Show overload fills in defaults and ends in DoShow. The defaults are no owner, an
    ''' empty caption, an OK button, no icon, Button1 as the default, no checkbox, a 500 px text
    ''' width and a modal box, unless a later argument says otherwise.
    ''' </summary>
    Public Shared Shadows Function Show(ByVal text As String) As DialogResult
        Return tbMessageBox.Show(Nothing, text, String.Empty)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String) As DialogResult
        Return tbMessageBox.Show(owner, text, String.Empty)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String) As DialogResult
        Return tbMessageBox.Show(Nothing, text, caption)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, MessageBoxButtons.OK)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons) As DialogResult
        Return tbMessageBox.Show(Nothing, text, caption, buttons)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, buttons, tbMessageBoxIcon.None)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon) As DialogResult
        Return tbMessageBox.Show(Nothing, text, caption, buttons, icon)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult

        Return tbMessageBox.Show(Nothing, text, caption, buttons, icon, defaultButton)
    End Function


    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
        ' The literal False passed ByRef goes through a temporary, so the checkbox state is
        ' dropped here; overloads that take blnChecked ByRef pass it on, so their caller gets the
        ' final state.
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, "", False)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean) As DialogResult
        Return tbMessageBox.Show(Nothing, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked)

    End Function

    ''' <summary>
    ''' DoShow writes the checkbox state back into blnChecked after the box is shown.
    ''' </summary>
    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean) As DialogResult
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, Nothing)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal intMaxTextWidth As Integer) As DialogResult
        ' Routes to the overload that takes a text width, keeping the box modal with no close
        ' handler.
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, intMaxTextWidth, True, Nothing)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal blnDelFile As Boolean) As DialogResult
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, Nothing, blnDelFile)
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String()) As DialogResult
        Return tbMessageBox.DoShow(Nothing, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer()) As DialogResult
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, False, Nothing, "", "", "", arrButtonWidth)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer(), ByVal isTopMost As Boolean) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, arrButtonWidth)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer(), ByVal blnIsShowDialog As Boolean, ByVal OnCloseHandler As EventHandler) As DialogResult
        ' Chains through the next overloads, which add a 500 px text width, a countdown of 0,
        ' countdown button index 0 and OK as the countdown result.
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, arrButtonWidth, blnIsShowDialog, OnCloseHandler, 500)

    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer(), ByVal blnIsShowDialog As Boolean, ByVal OnCloseHandler As EventHandler, ByVal intMaxTextWidth As Integer) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, arrButtonWidth, blnIsShowDialog, OnCloseHandler, intMaxTextWidth, 0)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer(), ByVal blnIsShowDialog As Boolean, ByVal OnCloseHandler As EventHandler, ByVal intMaxTextWidth As Integer, ByVal intCountDown As Integer) As DialogResult
        Return tbMessageBox.Show(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, arrButtonWidth, blnIsShowDialog, OnCloseHandler, intMaxTextWidth, intCountDown, 0, DialogResult.OK)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), ByVal arrButtonWidth As Integer(), ByVal blnIsShowDialog As Boolean, ByVal OnCloseHandler As EventHandler, ByVal intMaxTextWidth As Integer, ByVal intCountDown As Integer, ByVal intCountDownBtnIndex As Integer, countDownDialogResult As DialogResult) As DialogResult
        ' Passes Nothing for the server-defined button list.
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, False, Nothing, "", "", "", arrButtonWidth, blnIsShowDialog, OnCloseHandler, intMaxTextWidth, intCountDown, Nothing, intCountDownBtnIndex, countDownDialogResult)
    End Function

    ''' <summary>
    ''' A direct path to DoShow with a custom text width; the box is modal by default.
    ''' </summary>
    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal intMaxTextWidth As Integer, Optional blnIsShowDialog As Boolean = True, Optional ByVal OnCloseHandler As EventHandler = Nothing) As DialogResult

        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, Nothing,
                                   False, Nothing, "", "", "", Nothing, blnIsShowDialog, OnCloseHandler, intMaxTextWidth, 0)

    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal imgInMessageBootom As Image) As DialogResult
        Return tbMessageBox.Show(Nothing, text, caption, buttons, icon, defaultButton, imgInMessageBootom)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal imgInMessageBootom As Image) As DialogResult

        ' No checkbox: the empty caption means none is created, and the Nothing passed for
        ' blnChecked converts to False.
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon, defaultButton, "", Nothing, Nothing, False, imgInMessageBootom)
    End Function

    Public Shared Shadows Function Show(ByVal owner As Object,
                                        ByVal text As String,
                                        ByVal caption As String,
                                        ByVal buttons As System.Windows.Forms.MessageBoxButtons,
                                        ByVal icon As tbMessageBoxIcon,
                                        ByVal defaultButton As MessageBoxDefaultButton,
                                        ByVal strCheckText As String,
                                        ByRef blnChecked As Boolean,
                                        ByVal arrButtonText As String(),
                                        ByVal imgInMessageBootom As Image,
                                        ByVal linkInfo As String,
                                        ByVal linkText As String,
                                        ByVal linkUrl As String) As DialogResult


        ' The link pieces go to the constructor, which joins linkInfo and linkText into one label
        ' with only linkText clickable.
        Return tbMessageBox.DoShow(owner, text, caption, buttons, icon,
                                defaultButton, strCheckText, blnChecked, arrButtonText, False, imgInMessageBootom, linkInfo, linkText, linkUrl)

    End Function
    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return tbMessageBox.Show(text, caption, buttons, tbMessageBoxIcon.None, MessageBoxDefaultButton.Button1)
    End Function

    ''' <summary>
    ''' An OK box with no icon, modal, with a 500 px text width and a countdown of 0, carrying the
    ''' server-defined button list on to the constructor.
    ''' </summary>
    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal btns As List(Of AirServerDefinedErrMsgButtonEvent)) As DialogResult

        Return tbMessageBox.DoShow(Nothing, text, caption, MessageBoxButtons.OK, tbMessageBoxIcon.None, MessageBoxDefaultButton.Button1, String.Empty, False, Nothing, False, Nothing, String.Empty, String.Empty, String.Empty, Nothing,
                                   True, Nothing, 500, 0, btns)
    End Function

#End Region

#Region "初始化提示窗口,初始化按钮与信息"

    ''' <summary>
    ''' Creates, places and shows one box, then returns its DialogResult and writes the checkbox
    ''' state to blnChecked. For a modeless box the result is read right after Show returns, so it
    ''' is the form's initial DialogResult (None), and the answer has to come through OnCloseHandler
    ''' instead.
    ''' </summary>
    Private Shared Function DoShow(ByVal owner As Object, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As tbMessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton, ByVal strCheckText As String, ByRef blnChecked As Boolean, ByVal arrButtonText As String(), Optional blnDelFile As Boolean = False, Optional imgInMessageBootom As Image = Nothing, Optional linkInfo As String = "", Optional linkText As String = "", Optional linkUrl As String = "", Optional arrButtonWidth As Integer() = Nothing, Optional blnIsShowDialog As Boolean = True, Optional ByVal OnCloseHandler As EventHandler = Nothing, Optional ByVal intMaxTextWidth As Integer = 500, Optional ByVal intCountDown As Integer = 0, Optional ByVal arrServerDefinedButtons As List(Of AirServerDefinedErrMsgButtonEvent) = Nothing, Optional ByVal intCountDownBtnIndex As Integer = 0, Optional ByVal countDownDialogResult As DialogResult = DialogResult.OK, Optional ByVal blnCheckshowDefault As Boolean = True) As DialogResult

        Try


            Dim myMessage As tbMessageBox = Nothing
            ' A missing or invalid gCurrentDevice skips the box only when blnCheckshowDefault is
            ' False; Return Nothing then yields DialogResult.None. Every call to DoShow in this
            ' class leaves it at True.
            If gCurrentDevice Is Nothing OrElse gCurrentDevice.IsValidate = False Then
                If blnCheckshowDefault = False Then
                    Return Nothing
                End If
            End If

            ' An owner that is neither Nothing nor an IWin32Window must be a frmPng. Any other
            ' type fails the DirectCast, and the catch below logs it and returns DialogResult.None
            ' without showing anything.
            If owner Is Nothing Then

            Else
                If TypeOf (owner) Is System.Windows.Forms.IWin32Window Then

                Else
                    DirectCast(owner, frmPng).blnCutOutText = True
                End If
            End If


            Select Case buttons
                Case MessageBoxButtons.OKCancel, MessageBoxButtons.AbortRetryIgnore, MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel, MessageBoxButtons.RetryCancel
                    myMessage = New tbMessageBox(text, caption, buttons, icon, defaultButton, strCheckText, blnChecked, arrButtonText, blnDelFile, imgInMessageBootom, linkInfo, linkText, linkUrl, arrButtonWidth, intMaxTextWidth, intCountDown, arrServerDefinedButtons, intCountDownBtnIndex, countDownDialogResult)
                Case Else
                    myMessage = New tbMessageBox(text, caption, MessageBoxButtons.OK, icon, defaultButton, strCheckText, blnChecked, arrButtonText, blnDelFile, imgInMessageBootom, linkInfo, linkText, linkUrl, arrButtonWidth, intMaxTextWidth, intCountDown, arrServerDefinedButtons, intCountDownBtnIndex, countDownDialogResult)
            End Select

            If owner IsNot Nothing Then
                ' A window owner lets WinForms center the box on it and keeps the box out of the
                ' taskbar.
                If TypeOf (owner) Is System.Windows.Forms.IWin32Window Then
                    myMessage.ShowInTaskbar = False
                    myMessage.StartPosition = FormStartPosition.CenterParent

                Else
                    ' A frmPng owner reaching this branch is not an IWin32Window, so the box is
                    ' centered by hand, using the size RefreshLayout already gave it. Example: an
                    ' owner at Left 100 that is 800 wide, with a box 400 wide, gives Left 300.
                    myMessage.StartPosition = FormStartPosition.Manual
                    Dim myFrm As frmPng = DirectCast(owner, frmPng)

                    myMessage.Top = myFrm.Top + (myFrm.Height - myMessage.Height) \ 2
                    myMessage.Left = myFrm.Left + (myFrm.Width - myMessage.Width) \ 2

                End If
            End If

            ' The close handler is attached before the dialog shows, so a modal dialog's close
            ' reaches it too.
            If OnCloseHandler IsNot Nothing Then
                AddHandler myMessage.Closed, OnCloseHandler
            End If

            If blnIsShowDialog = True Then
                ' ShowDialog blocks until a button, Enter or Close ends the box. TryCast gives
                ' Nothing for a frmPng owner, so that box is shown without an owner window.
                myMessage.ShowDialog(TryCast(owner, IWin32Window))
            Else
                ' Show returns at once, and the box stays open after DoShow returns; it is not
                ' disposed here.
                DirectCast(myMessage, Form).Show(TryCast(owner, IWin32Window))
            End If

            ' Assigning the function name sets the return value while the remaining steps still
            ' run; if a later step throws, the catch still returns this value.
            DoShow = myMessage.DialogResult

            blnChecked = myMessage.IsChecked
            ' A modal dialog is done with once its result is read.
            If blnIsShowDialog Then myMessage.Dispose()


        Catch ex As Exception
            ' Any failure is logged rather than raised. The caller then gets DialogResult.None if
            ' no result was assigned yet, and blnChecked keeps its old value.
            LogHelper.WriteLog(ex)
        End Try
    End Function

    Private Shared Function ShowMessage(ByVal myMessage As tbMessageBox, ByRef blnChecked As Boolean, ByVal blnIsShowDialog As Boolean, ByVal blnTopMost As Boolean) As DialogResult

    End Function

#End Region

End Class
