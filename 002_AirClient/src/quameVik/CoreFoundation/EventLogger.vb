Namespace Global.quameVik.CoreFoundation

    Public NotInheritable Class EventLogger

        Private Shared ReadOnly sc_Lock As New Object

        ''' <summary>
        ''' Appends a dated line naming the sender's type to Logs\Event.log beside the executable.
        ''' </summary>
        Public Shared Sub Log(ByVal sender As Object, ByVal strMessage As String)
            ' The line is built before the Try so the fallback can write it: time, tab, the
            ' sender's type name (empty for Nothing), tab, message.
            Dim strLine As String = String.Format("{0:yyyy-MM-dd HH:mm:ss}{1}{2}{1}{3}", DateTime.Now, vbTab, If(sender Is Nothing, "", sender.GetType().Name), strMessage)
            Try
                Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs")
                ' The lock keeps threads of this process from creating the folder and appending at
                ' the same moment.
                SyncLock sc_Lock
                    Directory.CreateDirectory(strFolder)
                    File.AppendAllText(Path.Combine(strFolder, "Event.log"), strLine & Environment.NewLine)
                End SyncLock
            Catch ex As IOException
                ' Only IOException falls back to Trace; any other exception leaves the method.
                Trace.WriteLine(strLine)
            End Try
        End Sub

    End Class

End Namespace
