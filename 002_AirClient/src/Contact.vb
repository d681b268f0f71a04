''' <summary>
''' A contact of a device, as the SMS screens and the contact search take it.
''' </summary>
Public Class Contact
End Class
