' A small prompt bar that shows a localized message for a PromptMessageState and hides itself when
' its timer ticks or when the user clicks it. The SetPromptMessage overloads place the form, set
' the state, or both. Setting a state looks up the text, repaints, and restarts timHide. The click
' and timer handlers both go through HidePromptMessage, and a click raises ClickPromptMessage
' first.
Imports System.ComponentModel

Public Class frmPromptMessage
#Region "字段、属性、事件"
    Private tmsState As PromptMessageState

    Private _strMiniModel_English As String
    Private _listMiniModel_Chinese1 As String
    Private _listMinModel_Chinese2 As String
    Private _listMiniModel_Chinese3 As String
    Private _listMiniModel_English1 As String
    Private _listMinModel_English2 As String
    Private _listMiniModel_English3 As String
    Private _strChargeModel_Chinese1 As String
    Private _strChargeModel_Chinese2 As String
    Private _strChargeModel_Chinese3 As String
    Private _strChargeModel_Chinese4 As String
    Private _strChargeModel_Chinese5 As String
    Private _strChargeModel_English1 As String
    Private _strChargeModel_English2 As String
    Private _strChargeModel_English3 As String
    Private _strChargeModel_English4 As String
    Private _strChargeModel_English5 As String
    Private _screenModel_Chinese As String
    Private _screenModel_English As String
    Private _imgModel_Chinese As Image
    Private _StrClick_English As String
    Private _StrClick_Chinese As String

    Private _LeaveModelChinese1 As String
    Private _LeaveModelChinese2 As String
    Private _LeaveModelChinese3 As String
    Private _LeaveModelEnglish1 As String
    Private _LeaveModelEnglish2 As String
    Private _LeaveModelEnglish3 As String
    Private _LeaveModelEnglish4 As String

    Public Event ClickPromptMessage As EventHandler
#End Region

#Region "初始化"


    Public Sub New()
        InitializeComponent()

        ' Colours are set after InitializeComponent so they override any values the designer
        ' assigned.
        Me.BackColor = Color.FromArgb(255, 255, 225)
        Me.BorderColor = Color.FromArgb(0, 0, 0)
        Me.AllowDrop = True
        '小黑条默认为缩小模式
        tmsState = PromptMessageState.Mini
        ' Both handlers end in HidePromptMessage, so the bar has exactly two ways to disappear on
        ' its own: a click or the timer.
        AddHandler Me.MouseClick, AddressOf PromptMessage_MouseClick
        AddHandler Me.timHide.Tick, AddressOf timHide_Tick
    End Sub

    Private Sub SetTextContain()
    End Sub

    ''' <summary>
    ''' Shows the state's text and starts the countdown that hides the bar.
    ''' </summary>
    Public Sub SetPromptMessage(pmsState As PromptMessageState)
        tmsState = pmsState
        RefreshPromptText()
        ' The timer is stopped and then started again so that a message arriving while another is
        ' showing gets the full interval. Starting a timer that is already running would leave the
        ' old countdown in place.
        timHide.Stop()
        timHide.Start()
    End Sub

    Public Sub SetPromptMessage(sz As Size, pn As Point)
        ' A manual start position makes Windows Forms keep these bounds when the form is first
        ' shown, instead of placing it by default.
        Me.StartPosition = FormStartPosition.Manual
        Me.Bounds = New Rectangle(pn, sz)
    End Sub

    Public Sub SetPromptMessage(sz As Size, pn As Point, pmsState As PromptMessageState)
        ' Geometry is applied before the state, so the timer is restarted only once the bar
        ' already has its final size and position.
        SetPromptMessage(sz, pn)
        SetPromptMessage(pmsState)
    End Sub
#End Region

#Region "小黑条的交互"

    ''' <summary>
    ''' 提示小黑条属性
    ''' </summary>
    Public ReadOnly Property State As PromptMessageState
        Get
            Return tmsState
        End Get
    End Property

    ''' <summary>
    ''' The text of the state, from the language file's "PromptMessage.State" key.
    ''' </summary>
    Private Sub RefreshPromptText()
        ' The key is built from the enum member's name. For example, state Mini gives
        ' "PromptMessage.Mini", so the language file needs one key per state name.
        Me.Text = LanguageInterface.Instance.GetString("PromptMessage." & tmsState.ToString())
        ' Invalidate makes the Paint handler redraw the new Text at once, because the text is
        ' painted by hand.
        Me.Invalidate()
    End Sub

    Private Sub frmPromptMessage_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The text is centred both horizontally and vertically, and cut off with an ellipsis when
        ' it is wider than the client area.
        TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, Me.ClientRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
    End Sub

#End Region

#Region " 事件 "


    ''' <summary>
    ''' Does not call the base, so no Closing event is raised.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)
    End Sub

    Private Sub HidePromptMessage()
        ' Stopping the timer keeps it from ticking on and calling Hide again while the bar is
        ' already hidden.
        timHide.Stop()
        Me.Hide()
    End Sub

    Private Sub PromptMessage_MouseClick(sender As Object, e As MouseEventArgs)
        ' The event is raised before hiding, so subscribers still see the bar visible and State
        ' still holding the clicked message.
        RaiseEvent ClickPromptMessage(Me, e)
        HidePromptMessage()
    End Sub

    Private Sub timHide_Tick(sender As Object, e As EventArgs)
        HidePromptMessage()
    End Sub
#End Region
End Class
