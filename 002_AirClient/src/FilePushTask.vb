Public Enum FilePushTaskStatus As Integer
    Waiting = 0
    Running = 1
    Paused = 2
    Complete = 3
    Failed = 4
End Enum

''' <summary>
''' One push or delete task in the task lists: its id, state and the file in progress.
''' </summary>
Public Class FilePushTask
    Public Property Task_ID As String
    Public Property Status As FilePushTaskStatus
    Public Property FileCount As Integer
    Public Property CurFileIndex As Integer
    Public Property FileName As String
    Public Property ChooseTime As String
    Public Property Scope As String
End Class
