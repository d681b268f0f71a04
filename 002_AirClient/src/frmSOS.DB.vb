Partial Public Class frmSOS

    ''' <summary>
    ''' The support codes connected to, with their device and remark, kept as JSON beside the exe.
    ''' </summary>
    Public Shared ReadOnly HistoryFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SOSHistory.json")

    Public Shared Function GetHistory() As List(Of AirRemoteSupportHistory)
        If Not File.Exists(HistoryFile) Then Return New List(Of AirRemoteSupportHistory)
        Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of AirRemoteSupportHistory))(File.ReadAllText(HistoryFile))
    End Function

    Public Shared Sub SaveHistory(ByVal lstHistory As List(Of AirRemoteSupportHistory))
        File.WriteAllText(HistoryFile, Newtonsoft.Json.JsonConvert.SerializeObject(lstHistory, Newtonsoft.Json.Formatting.Indented))
    End Sub

End Class
