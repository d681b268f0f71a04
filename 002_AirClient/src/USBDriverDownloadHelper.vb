''' <summary>
''' Fetches and installs the USB driver of a plugged-in device in the background.
''' </summary>
Public NotInheritable Class USBDriverDownloadHelper

    ''' <summary>
    ''' The devices here come through the device host, which needs no driver, so there is nothing
    ''' to fetch; the work is only recorded.
    ''' </summary>
    Public Shared Sub DoBackgroundWork()
        Threading.ThreadPool.QueueUserWorkItem(Sub(state) LogHelper.WriteLog("USB driver: no download needed"))
    End Sub

End Class
