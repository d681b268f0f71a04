' A user control that shows a hint panel: a top label, a hint image and text, Retry, top,
' screenshot and select-device buttons, and a settings link. Its public properties read and write
' the child controls directly, so whoever hosts the control sets the panel's content through them.
' Clicks on the buttons and the link are raised again as this control's own events, and
' StartMoveCloud and StopMoveCloud pass through to mcpMoveCloud. VncHintState and
' RemoteSupportHintState supply fixed widths, and MethodCollection holds a list of Action
' delegates.
Imports quameVik.Components
Imports quameVik.CoreModule
Imports System.Windows.Forms.VisualStyles

Public Class ucVNCHint1
#Region "内部变量"

    ''' <summary>
    ''' VNC状态
    ''' </summary>
    ''' <remarks></remarks>
    Private _VncState As VncHintState
    Private _CountNum As Integer = 59


#End Region

#Region "布局相关"
#End Region


#Region "初始化"

    Private _retryBackground As AirMirrorHintButtonBg
    Private _tmrCount As Object


    Private _bolMirrorProSp As Boolean
    Private _bolMirrorProSub As Boolean
    Private _screenShotBackground As AirMirrorHintButtonBg
    Private _NewTipsShowed As Boolean
    Private _Updateleft As Integer

    Public Sub New()

        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' The child controls are built before the state is stored. Passing Nothing leaves _VncState as
    ''' Nothing, the same as the parameterless constructor.
    ''' </summary>
    Public Sub New(state As VncHintState)
        Me.InitializeComponent()
        _VncState = state
    End Sub

    ''' <summary>
    ''' Returns the base CreateParams unchanged, so the window gets exactly the styles UserControl
    ''' would give it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Return MyBase.CreateParams
        End Get
    End Property

    ''' <summary>
    ''' Only the base call runs here, which still raises Load for any subscribers.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)


        MyBase.OnLoad(e)
    End Sub

#End Region


    ''' <summary>
    ''' Most properties from here on keep no value of their own and read or write a child control
    ''' directly. RetryBackground and ScreenShotBackground are the exceptions. A Visible getter on a
    ''' WinForms control reads False while any parent is hidden, so this one can return False right
    ''' after being set to True.
    ''' </summary>
    Public Property TopHintVisible As Boolean
        Get
            Return Me.lblTopHint.Visible
        End Get

        Set(value As Boolean)
            Me.lblTopHint.Visible = value
        End Set

    End Property

    Public Property TopHintText As String
        Get
            Return Me.lblTopHint.Text
        End Get

        Set(value As String)
            Me.lblTopHint.Text = value

        End Set
    End Property

    Public Property HintImageImage As Image
        Get
            Return Me.picHintImage.Image
        End Get

        Set(value As Image)
            Me.picHintImage.Image = value
        End Set
    End Property

    Public Property HintText As String
        Get
            Return Me.lblHint.Text
        End Get

        Set(value As String)
            Me.lblHint.Text = value
        End Set
    End Property

    Private Sub OnHintLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The setter indexes the array by the HorizontalAlignment value (Left 0, Right 1, Center 2),
    ''' so Right picks MiddleRight and the row is always reset to Middle. Reading back BottomRight
    ''' (&amp;H400) gives Right, and any Center alignment gives Center.
    ''' </summary>
    Public Property HintTextAlign As HorizontalAlignment
        Get
            ' The label's column: the left ones are &H111 and the right ones &H444.
            Return If((Me.lblHint.TextAlign And &H111) <> 0, HorizontalAlignment.Left, If((Me.lblHint.TextAlign And &H444) <> 0, HorizontalAlignment.Right, HorizontalAlignment.Center))
        End Get

        Set(value As HorizontalAlignment)
            ' Left, Right and Center in the label's middle row.
            Me.lblHint.TextAlign = {Drawing.ContentAlignment.MiddleLeft, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleCenter}(value)
        End Set

    End Property

    ''' <summary>
    ''' Unlike HintTextAlign, this keeps both the row and the column of the label's alignment.
    ''' </summary>
    Public Property HintTextAllAlign As Drawing.ContentAlignment
        Get
            Return Me.lblHint.TextAlign
        End Get

        Set(value As Drawing.ContentAlignment)
            Me.lblHint.TextAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Padding is a structure, so VB cannot assign lblHint.Margin.Top through the property. A new
    ''' Padding is built that copies the other three sides.
    ''' </summary>
    Public Property HintTextTop As Integer
        Get
            Return Me.lblHint.Margin.Top
        End Get

        Set(value As Integer)
            Me.lblHint.Margin = New Padding(Me.lblHint.Margin.Left, value, Me.lblHint.Margin.Right, Me.lblHint.Margin.Bottom)
        End Set
    End Property

    ''' <summary>
    ''' One value sets both sides. For example, 12 gives Margin(12, top, 12, bottom). The getter
    ''' returns only Left, so uneven margins set elsewhere read back as their left side.
    ''' </summary>
    Public Property HintTextLeftRight As Integer
        Get
            Return Me.lblHint.Margin.Left
        End Get

        Set(value As Integer)
            Me.lblHint.Margin = New Padding(value, Me.lblHint.Margin.Top, value, Me.lblHint.Margin.Bottom)
        End Set
    End Property

    ''' <summary>
    ''' The value is typed Object and converted on assignment by VB late conversion, so a number
    ''' becomes its text and a value that cannot become a String throws at run time.
    ''' </summary>
    Public Property RetryText As Object
        Get
            Return Me.btnRetry.Text
        End Get

        Set(value As Object)
            Me.btnRetry.Text = value
        End Set

    End Property

    Public Property RetryVisible As Boolean
        Get
            Return Me.btnRetry.Visible
        End Get

        Set(value As Boolean)
            Me.btnRetry.Visible = value
        End Set

    End Property

    ''' <summary>
    ''' The Object is converted to Boolean on assignment. The string "True" works, but a value that
    ''' cannot be converted throws InvalidCastException.
    ''' </summary>
    Public Property RetryEnabled As Object
        Get
            Return Me.btnRetry.Enabled
        End Get

        Set(value As Object)
            Me.btnRetry.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the value in _retryBackground and makes no change to btnRetry.
    ''' </summary>
    Public Property RetryBackground As AirMirrorHintButtonBg
        Get
            Return Me._retryBackground
        End Get

        Set(value As AirMirrorHintButtonBg)
            Me._retryBackground = value
        End Set

    End Property

    ''' <summary>
    ''' The Object must convert to a Color, or the assignment throws InvalidCastException.
    ''' </summary>
    Public Property RetryButtonTextColor As Object
        Get
            Return Me.btnRetry.ForeColor
        End Get

        Set(value As Object)
            Me.btnRetry.ForeColor = value
        End Set
    End Property

    Public Property SelectDeviceEnabled As Object
        Get
            Return Me.btnSelectDevice.Enabled
        End Get

        Set(value As Object)
            Me.btnSelectDevice.Enabled = value
        End Set
    End Property

    Public Property SelectDeviceVisible As Object
        Get
            Return Me.btnSelectDevice.Visible
        End Get

        Set(value As Object)
            Me.btnSelectDevice.Visible = value
        End Set
    End Property

    Public Property FirstButtonTextColor As Object
        Get
            Return Me.btnTop.ForeColor
        End Get

        Set(value As Object)
            Me.btnTop.ForeColor = value
        End Set
    End Property

    Public Property FirstButtonText As Object
        Get
            Return Me.btnTop.Text
        End Get

        Set(value As Object)
            Me.btnTop.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This property and FirstButtonVisible both map to btnTop.Visible, so setting either one
    ''' changes what the other returns.
    ''' </summary>
    Public Property HasFirstButton As Boolean
        Get
            Return Me.btnTop.Visible
        End Get

        Set(value As Boolean)
            Me.btnTop.Visible = value
        End Set
    End Property

    Public Property FirstButtonVisible As Boolean
        Get
            Return Me.btnTop.Visible
        End Get

        Set(value As Boolean)
            Me.btnTop.Visible = value
        End Set
    End Property

    Public Property FirstButtonEnabled As Object
        Get
            Return Me.btnTop.Enabled
        End Get

        Set(value As Object)
            Me.btnTop.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' This is the button's BackColor, unlike RetryBackground and ScreenShotBackground, which hold
    ''' an AirMirrorHintButtonBg in a field.
    ''' </summary>
    Public Property FirstButtonBackground As Object
        Get
            Return Me.btnTop.BackColor
        End Get

        Set(value As Object)
            Me.btnTop.BackColor = value
        End Set

    End Property

    Public Property ScreenShotButtonText As Object
        Get
            Return Me.btnGotoScreenShot.Text
        End Get

        Set(value As Object)
            Me.btnGotoScreenShot.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This shows or hides lnkViewSetting, whose click raises SettingLinkClick.
    ''' </summary>
    Public Property USBGuideUseLink As Boolean
        Get
            Return Me.lnkViewSetting.Visible
        End Get

        Set(value As Boolean)
            Me.lnkViewSetting.Visible = value
        End Set
    End Property

    Public Property ScreenShotVisible As Boolean
        Get
            Return Me.btnGotoScreenShot.Visible
        End Get

        Set(value As Boolean)
            Me.btnGotoScreenShot.Visible = value
        End Set

    End Property

    Public Property ScreenShotEnabled As Boolean
        Get
            Return Me.btnGotoScreenShot.Enabled
        End Get

        Set(value As Boolean)
            Me.btnGotoScreenShot.Enabled = value
        End Set

    End Property

    Public Property ScreenShotBackground As AirMirrorHintButtonBg
        Get
            Return Me._screenShotBackground
        End Get

        Set(value As AirMirrorHintButtonBg)
            Me._screenShotBackground = value
        End Set
    End Property

    Public Property ScreenShotTextColor As Object
        Get
            Return Me.btnGotoScreenShot.ForeColor
        End Get

        Set(value As Object)
            Me.btnGotoScreenShot.ForeColor = value
        End Set
    End Property

    Public Sub pnlHint_LocationChange(sender As Object, e As EventArgs)
        Try

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' With blnUseSpecialIcon True the icon passed is Nothing; otherwise it is the MoveCloudIcon
    ''' resource. blnAutoDismiss is always False here.
    ''' </summary>
    Public Sub StartMoveCloud(blnIsInline As Boolean, Optional blnUseSpecialIcon As Boolean = False)
        Dim moveCloudIcon As Image

        If blnUseSpecialIcon Then
            moveCloudIcon = Nothing
        Else
            moveCloudIcon = My.Resources.MoveCloudIcon
        End If

        Dim blnAutoDismiss As Boolean = False

        Me.mcpMoveCloud.StartMoveCloud(blnIsInline, blnAutoDismiss, moveCloudIcon)

    End Sub

    ''' <summary>
    ''' Passes straight through to mcpMoveCloud.StopMoveCloud.
    ''' </summary>
    Public Sub StopMoveCloud()
        Me.mcpMoveCloud.StopMoveCloud()
    End Sub

    ''' <summary>
    ''' Each of these events is raised inside a Try with an empty Catch. If a subscriber throws, the
    ''' click handler returns normally, and subscribers later in the invocation list do not run for
    ''' that click.
    ''' </summary>
    Public Event Retry As EventHandler
    Public Event SettingLinkClick As EventHandler
    Public Event FirstButtonClick As EventHandler
    Public Event ScreenShotButtonClick As EventHandler
    Public Event SelectDevice As EventHandler


    ''' <summary>
    ''' The sender passed on is btnRetry, not this control, so a subscriber that needs the hint
    ''' control must get it some other way.
    ''' </summary>
    Private Sub btnRetry_Click(sender As Object, e As EventArgs) Handles btnRetry.Click
        Try
            RaiseEvent Retry(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnTop_Click(sender As Object, e As EventArgs) Handles btnTop.Click
        Try
            RaiseEvent FirstButtonClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGotoScreenShot_Click(sender As Object, e As EventArgs) Handles btnGotoScreenShot.Click
        Try
            RaiseEvent ScreenShotButtonClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSelectDevice_Click(sender As Object, e As EventArgs) Handles btnSelectDevice.Click
        Try
            RaiseEvent SelectDevice(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only when attached with AddHandler. It raises
    ''' the same SettingLinkClick as the link does.
    ''' </summary>
    Private Sub OnSettingClick(sender As Object, e As EventArgs)
        Try
            RaiseEvent SettingLinkClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The event arguments are passed on as EventArgs, so a subscriber must cast them to
    ''' LinkLabelLinkClickedEventArgs to read the clicked Link.
    ''' </summary>
    Private Sub lnkViewSetting_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkViewSetting.LinkClicked
        Try
            RaiseEvent SettingLinkClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnHintControlEvent(sender As Object, e As EventArgs)
        Try
            Dim t As Type = GetType(Form)
            Dim m As System.Reflection.MethodInfo = t.GetMethod("DynamicInvoke")
        Catch ex As Exception

        End Try
    End Sub
End Class

''' <summary>
''' The base state reports zero for both widths. Subclasses override these read-only properties to
''' give fixed sizes.
''' </summary>
Public Class VncHintState
    Public Overridable ReadOnly Property HintWidth As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ButtonWidth As Integer
        Get
            Return 0
        End Get
    End Property

End Class

''' <summary>
''' Fixed widths for this state: 200 for the hint and 280 for the button.
''' </summary>
Public Class RemoteSupportHintState
    Inherits VncHintState

    Public Overrides ReadOnly Property HintWidth As Integer
        Get
            Return 200
        End Get

    End Property

    Public Overrides ReadOnly Property ButtonWidth As Integer
        Get
            Return 280
        End Get

    End Property


End Class

''' <summary>
''' Actions are kept in the order they were added.
''' </summary>
Public Class MethodCollection
    Private _methodList As List(Of Action) = New List(Of Action)
    Private _count As Integer


    ''' <summary>
    ''' Duplicates and Nothing are stored as given, because List.Add accepts both.
    ''' </summary>
    Public Sub AddMethod(method As Action)
        _methodList.Add(method)
    End Sub

    Public Sub ExecuteNextMethod()

    End Sub
End Class
