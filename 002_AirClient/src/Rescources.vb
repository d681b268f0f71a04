''' <summary>
''' Applies skin resources to controls.
''' </summary>
Public NotInheritable Class Rescources

    ''' <summary>
    ''' Sets the border a button draws.
    ''' </summary>
    Public Shared Sub UpdateTabBorder(ByVal btn As tbButton, ByVal clrBorder As Color)
        btn.BorderColor = clrBorder
    End Sub

End Class
