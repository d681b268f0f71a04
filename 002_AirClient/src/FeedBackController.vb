''' <summary>
''' Records the user's operations for feedback reports.
''' </summary>
Public NotInheritable Class FeedBackController

    Public Shared Sub ReportLog(ByVal operation As This.OperationLog)
        LogHelper.WriteLog("Operation: " & operation.ToString())
    End Sub

End Class

Public NotInheritable Class This
    ''' <summary>
    ''' Operations that FeedBackController.ReportLog records.
    ''' </summary>
    Public Enum OperationLog As Integer
        Click_HowToOpenUSB
        Click_FeedBack
    End Enum
End Class
