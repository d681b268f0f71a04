Partial Class frmConnectFailedGuide

    ''' <summary>
    ''' The main window this guide was opened from.
    ''' </summary>
    Private Property App As IApplication

End Class
