''' <summary>
''' A drawn (PNG-skinned) window that tbMessageBox can centre a dialog over.
''' </summary>
Public Class frmPng
    Inherits Form

    ''' <summary>
    ''' Set while a message box shows over this window, so the window cuts its text out of the
    ''' drawn background.
    ''' </summary>
    Public blnCutOutText As Boolean

End Class
