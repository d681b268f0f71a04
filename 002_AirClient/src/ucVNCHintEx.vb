' A reusable hint panel for a VNC connection screen: a host builds a ucVNCHintInfo describing
' which labels, image and buttons to show and passes it to ChangeUI, which applies it to the
' designer's child controls. Clicks on those child controls come back to the host as this
' control's own events. The hint label is re-centred horizontally on load and on every resize.
Imports quameVik.CoreModule
Imports quameVik.Components

Public Class ucVNCHintEx

    Private _nowState As VncHintState
    Private _secondsWaited As Integer

    ''' <summary>
    ''' Each of these is raised by exactly one inner control's click handler below, with this
    ''' control as sender, so a host subscribes here rather than to the inner buttons.
    ''' </summary>
    Public Event Retry As EventHandler
    Public Event SettingLinkClick As EventHandler
    Public Event FirstButtonClick As EventHandler
    Public Event ScreenShotButtonClick As EventHandler
    Public Event SelectDevice As EventHandler

#Region "CTOR"


    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one also hides btnTop, so with this overload
    ''' btnTop starts hidden regardless of the designer setting.
    ''' </summary>
    Public Sub New(state As VncHintState)
        InitializeComponent()
        _nowState = state
        Me.btnTop.Visible = False  ' 与 MDI Child 的顶部TopButton 重复（若有）
    End Sub
#End Region

#Region "Override"

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Starts from the base class's parameters and ORs in one extra extended-style bit, so
            ' every style bit the base already set is kept.
            Dim param As CreateParams = MyBase.CreateParams
            param.ExStyle = param.ExStyle Or 33554432
            Return param
        End Get
    End Property

    ''' <summary>
    ''' 重载父类的方法
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
    End Sub
    ''' <summary>
    ''' Centring uses floating-point division assigned to an Integer, which rounds to even: a width
    ''' of 400 and a label width of 151 give 124.5, stored as 124.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        'AlignCentre
        lblHint.Left = ((Me.Width - lblHint.Width) / 2)

    End Sub

#End Region

#Region "show Hint info"

    Public Sub ChangeUI(info As ucVNCHintInfo)

        ' A null argument is replaced by a fresh instance, so the Boolean defaults of True apply
        ' and every text or image property is empty.
        If info Is Nothing Then
            info = New ucVNCHintInfo
        End If

#Region "1.Top Hint"
        If info.TopHintVisible Then
            lblTopHint.Visible = True
            lblTopHint.ForeColor = SkinChanger.ControlBorderColor
            ' A blank TopHintText leaves the label's previous text in place rather than clearing
            ' it.
            If Not String.IsNullOrWhiteSpace(info.TopHintText) Then
                lblTopHint.Text = info.TopHintText
            End If
        Else
            lblTopHint.Visible = False
        End If
#End Region

#Region "2.Image"
        If info.HintImageImage IsNot Nothing Then
            picHintImage.Visible = True
            picHintImage.BackgroundImage = info.HintImageImage
        Else
            picHintImage.Visible = False
        End If

#End Region

#Region "3.Hint"
        If Not String.IsNullOrWhiteSpace(info.HintText) Then
            lblHint.Visible = True
            lblHint.Text = info.HintText
            ' Alignment is always forced to TopCenter here; the info's alignment properties are
            ' not read.
            lblHint.TextAlign = ContentAlignment.TopCenter
        Else
            lblHint.Visible = False
        End If

        ' 点击 Try connecting Again 
        btnRetry.Visible = info.RetryVisible
        btnRetry.Enabled = info.RetryEnabled
        ' Button images are replaced only when a Default image is supplied; otherwise the previous
        ' images stay. Hover is copied as given, even when it is Nothing.
        If info.RetryBackground IsNot Nothing AndAlso info.RetryBackground.Default IsNot Nothing Then
            btnRetry.BackgroundImage = info.RetryBackground.Default
            btnRetry.MouseOverBackgroundImage = info.RetryBackground.Hover
        End If
        ' Colour and text are assigned unconditionally, so an info that never set them gives
        ' Color.Empty and an empty caption.
        btnRetry.Color = info.RetryButtonTextColor
        btnRetry.Text = info.RetryText


        ' 3.1 Choose target Device
        btnSelectDevice.Visible = info.SelectDeviceEnabled
        ' SelectDeviceEnabled controls visibility, not the Enabled state; the colour and text come
        ' from the FirstButton properties.
        btnSelectDevice.Color = info.FirstButtonTextColor
        btnSelectDevice.Text = info.FirstButtonText

        ' Pnl[ - OR - ]
        pnlOr.Visible = info.PnlOr
        ' View Settings
        lnkViewSetting.Text = info.LinkViewSettingText
        lnkViewSetting.Visible = info.LinkViewSetting

        btnGotoScreenShot.Visible = info.ScreenShotEnabled
        btnGotoScreenShot.Color = info.ScreenShotTextColor
        btnGotoScreenShot.Text = info.ScreenShotButtonText
        If info.ScreenShotBackground IsNot Nothing AndAlso info.ScreenShotBackground.Default IsNot Nothing Then
            btnGotoScreenShot.BackgroundImage = info.ScreenShotBackground.Default
            btnGotoScreenShot.MouseOverBackgroundImage = info.ScreenShotBackground.Hover
        End If

        ' Align PNL
        pnlOr.Height = lnkViewSetting.Top - picHintImage.Top
        ' The panel spans from the screenshot button's left edge to the select-device button's
        ' right edge: with screenshot Left 40 and select-device Left 200, Width 120, it gets Left
        ' 40 and Width 280. This assumes the select-device button lies to the right.
        If pnlOr.Visible Then
            pnlOr.Width = btnSelectDevice.Left + btnSelectDevice.Width - btnGotoScreenShot.Left
            pnlOr.Left = btnGotoScreenShot.Left
        End If

#End Region

    End Sub

#End Region

    ''' <summary>
    ''' Repeats the OnSizeChanged centring so the label is placed before any resize happens.
    ''' </summary>
    Private Sub ucVNCHintEx_Load() Handles MyBase.Load

        lblHint.Left = ((Me.Width - lblHint.Width) / 2)

    End Sub

    Private Sub btnRetry_Click(sender As Object, e As EventArgs) Handles btnRetry.Click
        ' The same pattern is used in all five handlers: only the sender changes, and the original
        ' event arguments are passed on unchanged.
        RaiseEvent Retry(Me, e)
    End Sub

    Private Sub lnkViewSetting_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkViewSetting.LinkClicked
        RaiseEvent SettingLinkClick(Me, e)
    End Sub

    Private Sub btnTop_Click(sender As Object, e As EventArgs) Handles btnTop.Click
        RaiseEvent FirstButtonClick(Me, e)
    End Sub

    Private Sub btnGotoScreenShot_Click(sender As Object, e As EventArgs) Handles btnGotoScreenShot.Click
        RaiseEvent ScreenShotButtonClick(Me, e)
    End Sub

    Private Sub btnSelectDevice_Click(sender As Object, e As EventArgs) Handles btnSelectDevice.Click
        RaiseEvent SelectDevice(Me, e)
    End Sub

End Class


#Region "Class ucVNCHintInfo"

''' <summary>
''' A plain settings holder read by ChangeUI. Its visibility and enabled flags default to True, so
''' an unconfigured instance shows most elements.
''' </summary>
Public Class ucVNCHintInfo

#Region "Top Hint"
    ''' <summary>
    ''' 顶部提示文本
    ''' </summary>
    Public Property TopHintVisible As Boolean = True
    Public Property TopHintText As String
#End Region

    Public Property HintImageImage As Image
    Public Property HintText As String
    Public Property HintTextAlign As HorizontalAlignment
    Public Property HintTextAllAlign As ContentAlignment
    Public Property HintTextTop As Integer
    Public Property HintMargin As Integer
    Public Property HintTextLeftRight As Integer


#Region "First Button "

    Public Property RetryText As String
    Public Property RetryVisible As Boolean = True
    Public Property RetryEnabled As Boolean = True
    Public Property RetryBackground As HintButtonBackground
    Public Property RetryButtonTextColor As Color

#End Region

#Region " Choose target Device"
    Public Property SelectDeviceEnabled As Boolean = True
    Public Property FirstButtonTextColor As Color
    Public Property FirstButtonText As String
    Public Property HasFirstButton As Boolean = True
    Public Property FirstButtonVisible As Boolean = True
    Public Property FirstButtonEnabled As Boolean = True
    Public Property FirstButtonBackground As Image

#End Region

#Region "Second Button - Screen Shot & Go to screen "

    Public Property ScreenShotButtonText As String
    Public Property LinkViewSetting As Boolean = True
    Public Property LinkViewSettingText As String
    Public Property ScreenShotVisible As Boolean = True
    Public Property ScreenShotEnabled As Boolean = True
    Public Property ScreenShotBackground As HintButtonBackground
    Public Property ScreenShotTextColor As Color
    Public Property PnlOr As Boolean = True

#End Region

End Class
#End Region
