''' <summary>
''' Base of the file push and delete windows: the device's file push service, the task being shown
''' and small helpers (text lookup, UI-thread calls, a fading close, a busy throttle).
''' </summary>
Public Class frmFilePushBase
    Inherits frmPngBase

    Protected mFilePush As IAirFilePush
    Protected mOpDelayControler As New OpDelayControler()
    Private mstrFormTitleText As String
    Private WithEvents tmrFade As New Timer() With {.Interval = 30}

    Public Property FileCount As Integer
    Public Property TaskID As String

    Public Property FilePush As IAirFilePush
        Get
            Return Me.mFilePush
        End Get
        Set(value As IAirFilePush)
            Me.mFilePush = value
        End Set
    End Property

    Public Property FormTitleText As String
        Get
            Return If(Me.mstrFormTitleText, Me.GetLanguage("File Push"))
        End Get
        Set(value As String)
            Me.mstrFormTitleText = value
        End Set
    End Property

    ''' <summary>Takes over the state of a task: its id and file count.</summary>
    Public Overridable Sub UpdateTask(ByVal task As FilePushTask)
        If task Is Nothing Then Return
        Me.TaskID = task.Task_ID
        Me.FileCount = task.FileCount
    End Sub

    Protected Function GetLanguage(ByVal key As String) As String
        Return LanguageInterface.Instance.GetString(key)
    End Function

    ''' <summary>Runs the action on the UI thread, directly when already there.</summary>
    Protected Sub ExcuteOrInvoke(ByVal action As EventHandler)
        If Me.InvokeRequired Then
            Me.Invoke(action, Me, EventArgs.Empty)
        Else
            action(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>Fades the window out and then closes it; the caller's code after it still runs first.</summary>
    Protected Sub FadeClose()
        Me.tmrFade.Start()
    End Sub

    Private Sub tmrFade_Tick(sender As Object, e As EventArgs) Handles tmrFade.Tick
        If Me.Opacity > 0.25 Then
            Me.Opacity -= 0.25
            Return
        End If
        Me.tmrFade.Stop()
        Me.Close()
        Me.Opacity = 1
    End Sub

End Class
