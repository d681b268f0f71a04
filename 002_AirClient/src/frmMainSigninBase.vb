''' <summary>
''' Base of the sign-in main windows; frmVerificationMobile hands back to it when the user agrees to
''' verify the device.
''' </summary>
Public Class frmMainSigninBase
    Inherits Form

    ''' <summary>
    ''' Starts verifying the device; the signing-in window fills in how.
    ''' </summary>
    Public Overridable Sub BeginVerifyDevice()
    End Sub

End Class
