' Collects the remote-support code the user types and reports the user's choices as events,
' leaving the actions to the code that listens. The Save button raises Save on mouse-down and the
' link raises HowToUse, and a Save handler can read ShareCode to get the trimmed code. The history
' button opens a frmSOSHistory window owned by this form's parent. Picking an entry there writes
' its code back into txtCode.
Imports System.Drawing.Drawing2D
Imports quameVik.Components
Imports quameVik.Android

Public Class frmShareCode
    Inherits tbBaseGuiForm

    Public Event Skip As EventHandler
    Public Event Save As EventHandler
    Public Event HowToUse As EventHandler

    Private m_strText As String
    ''' <summary>
    ''' Holds at most one history window, because CreateShareHistory disposes the previous one
    ''' before it creates the next.
    ''' </summary>
    Private m_shareHistory As frmSOSHistory

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub SetInterface()
    End Sub

    Private Sub frmShareCode_Load() Handles Me.Load
    End Sub

    Private Sub CodeArea_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lnkHowToUse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHowToUse.LinkClicked
        ' Passes the link's LinkLabelLinkClickedEventArgs on as plain EventArgs, so a handler has
        ' to cast it to see which link was clicked.
        RaiseEvent HowToUse(Me, e)
    End Sub

    Public ReadOnly Property ShareCode As AirRemoteSupportHistory
        Get
            ' Builds a new object on each read, with only Code set, and trims the surrounding
            ' whitespace first, so a text of "  12345 " gives "12345".
            Return New AirRemoteSupportHistory With {.Code = Me.txtCode.Text.Trim()}
        End Get
    End Property

    Private Sub btnHistory_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistory.MouseDown
    End Sub

    Private Sub btnSave_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseDown
        ' Raised on mouse-down rather than on click, so Save fires as soon as the button is
        ' pressed, before the mouse is released.
        RaiseEvent Save(Me, e)
    End Sub

    Private Sub Control_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmShareCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Function ResetCodeBorder() As Boolean
        ' Always returns True.
        Return True
    End Function

    Public Sub ShowAlertFailure()
    End Sub

    Public Sub ShowNicknameInvalid(ByVal strNickWord As String)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private Sub txtCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub FocusCode()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        Me.CreateShareHistory(sender, e)
    End Sub

    Private Sub CodeArea_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lnkHowToUse_LinkVisited(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub lnkHowToUse_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Opens the history anew, so it lists the codes connected to since; a chosen code fills the box.
    ''' </summary>
    Private Sub CreateShareHistory(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.m_shareHistory IsNot Nothing Then Me.m_shareHistory.Dispose()
        Me.m_shareHistory = New frmSOSHistory()
        ' DirectCast throws if the event's sender is not a ucRemoteSupportHistory, because the
        ' code is read from that control's History.
        AddHandler Me.m_shareHistory.Selected, Sub(uc, ev) Me.txtCode.Text = DirectCast(uc, ucRemoteSupportHistory).History.Code
        ' Show with an owner opens the window non-modally and ties it to the parent form, so it
        ' stays above its owner and is minimised and closed along with it.
        Me.m_shareHistory.Show(Me.ParentForm)
    End Sub

End Class
