''' <summary>
''' Colours of the current skin.
''' </summary>
Public NotInheritable Class SkinChanger

    ''' <summary>
    ''' Border colour of controls, as the panels of the forms draw it.
    ''' </summary>
    Public Shared ReadOnly Property ControlBorderColor As Color = Color.FromArgb(216, 216, 216)

End Class
