''' <summary>
''' The two-factor authentication page of frmLogin.
''' </summary>
Public Class ucTwoFactorAuthentication
    Inherits UserControl
End Class
