Partial Public Class frmRemoteSupportHost

    ''' <summary>
    ''' The share this host window serves; BindEvent attaches the window to it.
    ''' </summary>
    Public Class ShareInfo
    End Class

End Class
