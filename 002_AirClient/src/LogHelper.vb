''' <summary>
''' Writes the program's log: one file a day in Logs beside the executable.
''' </summary>
Public NotInheritable Class LogHelper

    Private Shared ReadOnly mLocker As New Object()

    Public Shared Sub WriteLog(ByVal ex As Exception)
        If ex IsNot Nothing Then WriteLog(ex.ToString())
    End Sub

    Public Shared Sub WriteLog(ByVal strText As String)
        Try
            Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs")
            SyncLock mLocker
                Directory.CreateDirectory(strFolder)
                File.AppendAllText(Path.Combine(strFolder, Utils.Log.LogTime.ToString("yyyyMMdd") & ".log"),
                                   Utils.Log.LogTime.ToString("HH:mm:ss.fff ") & strText & Environment.NewLine)
            End SyncLock
        Catch
            ' A log that cannot be written must not stop the program.
        End Try
    End Sub

End Class
