Public Enum FilePushTaskStatus As Integer
    Waiting = 0
    Running = 1
    Paused = 2
    Complete = 3
    Failed = 4
End Enum

''' <summary>
''' One push or delete task in the task lists: its id, state, the file in progress and its paths.
''' </summary>
Public Class FilePushTask
    Public Property Task_ID As String
    Public Property Status As FilePushTaskStatus
    Public Property FileCount As Integer
    Public Property CurFileIndex As Integer
    Public Property FileName As String
    Public Property ChooseTime As String
    Public Property Scope As String
    ''' <summary>The paths the task was sent with.</summary>
    Public Property Paths As New List(Of String)
End Class
