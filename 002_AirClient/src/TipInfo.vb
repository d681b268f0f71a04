''' <summary>
''' A tip the service sends to the user, carried by IApplication.Alert's OnUserTipInfoReceived.
''' </summary>
Public Class TipInfo
End Class
