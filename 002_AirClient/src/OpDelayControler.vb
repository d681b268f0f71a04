''' <summary>
''' Keeps an operation from running again while an earlier one is in progress.
''' </summary>
Public Class OpDelayControler

    Private mdtBusyUntil As DateTime = DateTime.MinValue

    Public ReadOnly Property IsBusy As Boolean
        Get
            Return DateTime.Now < Me.mdtBusyUntil
        End Get
    End Property

    ''' <summary>
    ''' Busy for intSeconds from now; with no argument the busy time ends now.
    ''' </summary>
    Public Sub SetBusy(Optional ByVal intSeconds As Integer = 0)
        Me.mdtBusyUntil = DateTime.Now.AddSeconds(intSeconds)
    End Sub

End Class
