''' <summary>
''' The remote-support server last chosen in frmAddRSDevice.
''' </summary>
Public NotInheritable Class RemoteServer
    Public Shared remoteName As String
    Public Shared remoteAddress As String
End Class
