''' <summary>
''' Holds the program's running main window, so rows and screens reach it without a reference.
''' </summary>
Public NotInheritable Class AppContext

    ''' <summary>
    ''' Set by frmMain when it is created; Nothing before that.
    ''' </summary>
    Public Shared Property Mainform As frmMain

End Class
