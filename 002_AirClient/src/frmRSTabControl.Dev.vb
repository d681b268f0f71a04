Partial Class frmRSTabControl

    ''' <summary>
    ''' The device whose remote-support tabs this window shows.
    ''' </summary>
    Public Property Dev As AirDevice

End Class
