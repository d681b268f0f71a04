' Shows an SOS chat in a window that the user can drag by its title, and closes that window when
' the chat ends or the device disconnects. InitControls subscribes to the chat's close event and
' the application's disconnect and tip events. FormClosing removes those same handlers, so any
' subscription added in one must be removed in the other. mChat must be assigned before
' InitControls runs, since its event is bound there.
Imports quameVik.Android
Imports quameVik.Components
Imports quameVik.CoreFoundation
Imports quameVik.Core
Imports TCPTLib


Imports quameVik.Controls
Imports System.Drawing.Drawing2D


Public Class frmWinChat : Inherits tbBaseGuiForm
#Region "variable defined"
    Private runtime As IApplication
    Private language As LanguageInterface
    Public mChat As frmBusinessSOSChat
#End Region

#Region "Event"
    Public Event OnVoipCancel(ByVal vId As String)
    Public Event OnStartVoip(ByVal kvo As String)
    Public Event OnCancelVoipConnecting(ByVal kvo As String)
    Public Event OnVoipShow As EventHandler(Of Boolean)
#End Region

#Region "variable declare"
    Public mChatHide As Boolean
    Private mMouseDownPoint As Point
#End Region

#Region "Function/Method"
    Sub New(ByVal dev As AirDevice, ByVal app As IApplication)
        InitializeComponent()
        language = quameVik.CoreFoundation.LanguageInterface.Instance
        runtime = app
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        AddHandler mChat.SOSChatClosed, AddressOf OnChatClosing
        AddHandler runtime.OnDeviceDisconnected, AddressOf OnCurrentDeviceDisconnected
        AddHandler runtime.Alert.OnUserTipInfoReceived, AddressOf OnTipInfoReceived
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    ''' <summary>
    ''' The window closes only when the chat reports true and no sos session remains; a true report
    ''' while a session exists leaves it open.
    ''' </summary>
    Private Sub OnChatClosing(ByVal sender As Object, ByVal e As Boolean)
        If mChat.sos Is Nothing AndAlso e = True Then
            Me.Close()
        End If
    End Sub

    Private Sub btnCloseChat_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' This is the handler actually wired to btnCloseChat. It leaves the session and clears its
    ''' messages before closing, so mChat.sos must be non-null here.
    ''' </summary>
    Private Sub btnGiveUp_Click(sender As Object, e As EventArgs) Handles btnCloseChat.Click
        mChat.sos.Leave()
        mChat.sos.Messages.Clear()
        Me.CloseForm()
    End Sub

    Private Sub btnTop_Click(sender As Object, e As EventArgs) Handles btnTop.Click
        Me.TopMost = Not Me.TopMost
    End Sub

    Friend Sub OnDeviceClosing(ByVal sender As Object, ByVal e As AirEventArgs)
        Me.CloseForm()
    End Sub

    Friend Sub OnTipInfoReceived(ByVal sender As Object, ByVal e As AirEventArgs(Of TipInfo))
        Return
    End Sub

    Friend Sub OnCurrentDeviceDisconnected(ByVal sender As Object, ByVal e As AirEventArgs)
        Me.Close()
    End Sub

    Private Sub ResizeForm(ctrl As Control)
        Return
    End Sub
#End Region

    Private Sub WinChat_MouseHover(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub frmWinChat_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, pnlTitle.MouseDown, lblTitle.MouseDown
        ' The point is relative to whichever control was pressed. That control keeps receiving the
        ' moves during the drag, so later deltas use the same coordinates.
        mMouseDownPoint = e.Location
    End Sub

    Private Sub frmWinChat_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, pnlTitle.MouseMove, lblTitle.MouseMove
        Try
            If e.Button = MouseButtons.Left Then
                ' Example: a press at (10,5) followed by a move to (14,8) shifts the form by
                ' (4,3). The pointer then sits at (10,5) again, so each move applies only the new
                ' offset.
                Me.Location = New Point(Me.Location.X + (e.X - mMouseDownPoint.X), Me.Location.Y + (e.Y - mMouseDownPoint.Y))
            End If
        Catch
        End Try
    End Sub

    Private Sub WinChat_Shown(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub msg_Clicked(sender As Object, e As EventArgs)
    End Sub

    Private Sub frmWinChat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The chat and the application outlive this form, so the handlers of InitControls go with it.
        If e.Cancel Then Return
        ' A cancelled close leaves the form open, so the early return keeps its subscriptions
        ' live.
        RemoveHandler mChat.SOSChatClosed, AddressOf OnChatClosing
        RemoveHandler runtime.OnDeviceDisconnected, AddressOf OnCurrentDeviceDisconnected
        RemoveHandler runtime.Alert.OnUserTipInfoReceived, AddressOf OnTipInfoReceived
    End Sub
End Class
