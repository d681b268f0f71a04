Partial Public Class frmSOS

    ''' <summary>
    ''' Carries a Boolean call such as SetBtnShowDevInfo onto the UI thread.
    ''' </summary>
    Private Delegate Sub DB(ByVal blnValue As Boolean)

End Class
