''' <summary>
''' Picture definitions of the mirror that ucDefinition switches between.
''' </summary>
Public Enum Definition As Integer
    Smooth = 0
    HighDefinition = 1
    Ultra = 2
    ConceptART = 3
End Enum

''' <summary>
''' Keeps the mirror's chosen picture definition.
''' </summary>
Public NotInheritable Class ComponentMgr

    Public Shared Property CurrentDefinition As Definition = Definition.HighDefinition

    Public Shared Sub SwitchDefinition(ByVal def As Definition)
        CurrentDefinition = def
    End Sub

End Class
