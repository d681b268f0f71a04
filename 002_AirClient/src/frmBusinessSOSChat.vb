''' <summary>
''' The chat of a remote-support session, hosted by frmWinChat.
''' </summary>
Public Class frmBusinessSOSChat
    Inherits Form

    ''' <summary>
    ''' Raised when the chat closes; True when the user closed it.
    ''' </summary>
    Public Event SOSChatClosed(ByVal sender As Object, ByVal e As Boolean)

    ''' <summary>
    ''' The session this chat belongs to; Nothing when there is none.
    ''' </summary>
    Public sos As SOSSession

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        RaiseEvent SOSChatClosed(Me, e.CloseReason = CloseReason.UserClosing)
    End Sub

    ''' <summary>
    ''' A remote-support chat session and its messages.
    ''' </summary>
    Public Class SOSSession
        Public ReadOnly Property Messages As New List(Of String)
        Public Property IsLeft As Boolean

        Public Sub Leave()
            Me.IsLeft = True
        End Sub
    End Class

End Class
