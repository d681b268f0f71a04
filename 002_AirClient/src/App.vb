''' <summary>
''' Program-wide state and the utilities the main window hands out through IApplication.Utilities.
''' </summary>
Public NotInheritable Class App

    ''' <summary>
    ''' True while the verification dialog of frmVerificationMobile is open.
    ''' </summary>
    Public Shared Property IsVerificationMobileOpened As Boolean

    ''' <summary>
    ''' Notices the service pushes to the user.
    ''' </summary>
    Public Class AppAlert
        Public Event OnUserTipInfoReceived As EventHandler(Of AirEventArgs(Of TipInfo))
    End Class

    Public Class AppUtilities
        Public ReadOnly Property UI As New AppUI
    End Class

    Public Class AppUI
        Public Function GetString(ByVal strKey As String) As String
            Return LanguageInterface.Instance.GetString(strKey)
        End Function
    End Class

End Class
