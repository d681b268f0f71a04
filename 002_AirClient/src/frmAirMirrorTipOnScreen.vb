Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports quameVik.Android
Public Class frmAirMirrorTipOnScreen
    Inherits TransparencyForm
    Implements IAirMirrorTip

    ''' <summary>
    ''' Win32 calls used by SetPenetrate to change this window's extended style and opacity.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "user32" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As UInteger) As UInteger
    Private Declare Function GetWindowLong Lib "user32" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As UInteger
    Private Declare Function SetLayeredWindowAttributes Lib "user32" (ByVal hWnd As IntPtr, ByVal crKey As Integer, ByVal bAlpha As Integer, ByVal dwFlags As Integer) As Integer

    Dim imgTip_clicked_large_can_swap_devices As Image

    Dim imgTip_multitask_press_arrow As Image

    Dim imgTip_replace_capture As Image

    Dim imgTip_clicked_multitask_close_all As Image

    Dim imgTip_clicked_multitask As Image

    Dim gp As Graphics

    Dim MouseHook As AirMouseHook

    Dim tipRect As Rectangle


    Private mTipText As String

    ''' <summary>
    '''     The OnTipClicked event.
    ''' </summary>
    Public Event OnTipClicked As EventHandler Implements IAirMirrorTip.OnTipClicked

    Private _msgState As PromptMessageState

    Public Sub SetPenetrate()
        Dim oldGWL_EXSTYLE As Integer = 0
        ' The current extended style is read and ORed rather than overwritten, so bits already set
        ' on the window stay set.
        oldGWL_EXSTYLE = CInt(GetWindowLong(Handle, GWL_EXSTYLE))
        SetWindowLong(Handle, GWL_EXSTYLE, CUInt(oldGWL_EXSTYLE) Or WS_EX_TRANSPARENT)
        ' Alpha 180 of 255 leaves the window about 70% opaque. With LWA_ALPHA the color key
        ' argument (0) is ignored. The call only affects windows that have WS_EX_LAYERED.
        SetLayeredWindowAttributes(Handle, 0, 180, LWA_ALPHA)
        BackgroundImage = Nothing
        BackgroundImageLayout = ImageLayout.None

        imgTip_clicked_large_can_swap_devices = Global.AirClient.My.Resources.img_tip_clicked_large_can_swap_devices
        Me.BackgroundImage = imgTip_clicked_large_can_swap_devices


    End Sub

    Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent so the style changes apply to the fully set-up form.
        SetPenetrate()
    End Sub
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' A close by the user is cancelled and the form is hidden instead, so the same instance can
        ' be shown again; CloseTip does the same. The owner's closing and the application's exit
        ' go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
        MyBase.OnFormClosing(e)
    End Sub
    ''' <summary>
    ''' &amp;HFFFFFFEC is the Integer -20, the index GetWindowLong and SetWindowLong use for the
    ''' extended window style.
    ''' </summary>
    Private Const GWL_EXSTYLE As Integer = &HFFFFFFEC
    Private Const WS_EX_TRANSPARENT As Integer = &H20
    Private Const LWA_ALPHA As Integer = &H2
    ''' <summary>
    '''     Loads the tip graphic.
    ''' </summary>
    Private Sub LoadTipGraphic()
        imgTip_multitask_press_arrow = Global.AirClient.My.Resources.img_tip_multitask_press_arrow
        imgTip_replace_capture = My.Resources.img_tip_replace_capture

        imgTip_clicked_multitask_close_all =
            Global.AirClient.My.Resources.img_tip_clicked_multitask_close_all

        imgTip_clicked_multitask = Global.AirClient.My.Resources.img_tip_clicked_multitask
    End Sub

    ''' <summary>
    '''     Sets up screen graphic.
    ''' </summary>
    Private Sub InitScreenGraphic()
        WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' TipSize returns the form Size, and Height is set to 100 first. For a 400-wide form, the
    ''' rectangle is at (100,100) and is 400 by 100.
    ''' </summary>
    Private Sub ShowBackground(img As Image)
        Dim tipX As Integer = 100
        Dim tipY As Integer = 100
        gp = CreateGraphics()
        Height = 100
        gp.FillRectangles(Brushes.Azure, New Rectangle() {New Rectangle(tipX, tipY, TipSize.Width, TipSize.Height)})
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Draws the tip's text centred in the TipSize area.
    ''' </summary>
    Private Sub frmAirMirrorTipOnScreen_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        TextRenderer.DrawText(e.Graphics, mTipText, Font, New Rectangle(Point.Empty, TipSize), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
    End Sub

    Private Sub frmAirMirrorTipOnScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        RaiseEvent OnTipClicked(Me, e)
    End Sub

    Private Sub frmAirMirrorTipOnScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            Me.Refresh()
    End Sub

    Public Property TipLocation As Point Implements IAirMirrorTip.TipLocation
        Get

        End Get
        Set(ByVal value As Point)

        End Set
    End Property

    Public Property TipDock As DockStyle Implements IAirMirrorTip.TipDock
        Get

        End Get
        Set(ByVal value As DockStyle)

        End Set
    End Property


    Public Sub SetText(ByVal strText As String) Implements IAirMirrorTip.SetText
        ' The text is stored before any check, so TipText keeps it even when no keyword matches. A
        ' Nothing argument throws at Contains after it has been stored.
        mTipText = strText
        ' Case-sensitive substring tests; the first matching branch wins.
        If (strText.Contains("Navigation")) Then

            Invalidate()
        ElseIf (strText.Contains("Clicked Multitask")) Then
            Invalidate()
        ElseIf (strText.Contains("Clicked Close All")) Then
            Invalidate()
        End If
    End Sub


    ''' <summary>
    '''     Gets a value indicating whether this instance is disposed.
    ''' </summary>
    ''' <value>
    '''     <c>true</c> if this instance is disposed; otherwise,
    '''     <c>false</c>.
    ''' </value>
    Public ReadOnly Property IsTipDisposed As Boolean Implements IAirMirrorTip.IsTipDisposed
        Get
            Return Me.IsDisposed

        End Get
    End Property

    ''' <summary>
    '''     Gets the text.
    ''' </summary>
    ''' <value>The text.</value>
    Public ReadOnly Property TipText As String Implements IAirMirrorTip.TipText
        Get
            Return mTipText

        End Get
    End Property

    ''' <summary>
    '''     Closes the tip.
    ''' </summary>
    Public Sub CloseTip() Implements IAirMirrorTip.CloseTip
        ' Only hides the form; the instance and its images stay alive for reuse.
        Visible = False
    End Sub

    ''' <summary>
    '''     Brings the tip to front.
    ''' </summary>
    Public Sub BringTipToFront() Implements IAirMirrorTip.BringTipToFront
        ' Checked in debug builds only; release builds call BringToFront without an owner.
        Debug.Assert(Owner IsNot Nothing)
        BringToFront()
    End Sub

    ''' <summary>
    '''     Sets the size.
    ''' </summary>
    ''' <value>The size.</value>
    Public Property TipSize() As Size Implements IAirMirrorTip.TipSize
        Get
            ' The tip size is the form's own size, so setting it resizes the window.
            Return Size
        End Get
        Set(value As Size)
            Size = value
        End Set
    End Property

    ''' <summary>
    '''     Sets the width.
    ''' </summary>
    ''' <value>The width.</value>
    Public Property TipWidth() As Integer Implements IAirMirrorTip.TipWidth
        Get

        End Get
        Set(value As Integer)

        End Set
    End Property

    ''' <summary>
    '''     Sets the height.
    ''' </summary>
    ''' <value>The height.</value>
    Public Property TipHeight() As Integer Implements IAirMirrorTip.TipHeight
        Get

        End Get
        Set(value As Integer)

        End Set
    End Property

    ''' <summary>
    '''     Sets the cursor.
    ''' </summary>
    ''' <value>The cursor.</value>
    Public Property TipCursor As Cursor Implements IAirMirrorTip.TipCursor
        Get

        End Get
        Set(value As Cursor)

        End Set
    End Property

    ''' <summary>
    '''     Sets the visible.
    ''' </summary>
    ''' <value>The visible.</value>
    Public Property TipVisible As Boolean Implements IAirMirrorTip.TipVisible
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property


    ''' <summary>
    '''     Refreshes the tip.
    ''' </summary>
    Public Sub RefreshTip() Implements IAirMirrorTip.RefreshTip
        Refresh()
    End Sub

    Private Sub tmrCheck_Tick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


    ''' <summary>
    '''     State of the message.
    ''' </summary>
    Public Property MsgState() As PromptMessageState Implements IAirMirrorTip.MsgState
        Get

        End Get
        Set(ByVal value As PromptMessageState)

        End Set
    End Property
End Class
