''' <summary>
''' The start: the browser engine, the connection to the service, then the main window until the
''' program is left.
''' </summary>
Module Program

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        AirWebHelper.InitCef()
        Dim socket As New AirSocket()
        socket.Connect()
        AirMore.CurDevice = socket.User.Devices.FirstOrDefault()
        Try
            Application.Run(New frmMain(socket))
        Finally
            socket.Close()
            quameVik.CoreCefSharp.CefSharpSetting.Shutdown()
        End Try
    End Sub

End Module
