Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Colours of the window skin.
    ''' </summary>
    Public NotInheritable Class SkinColor

        Public Shared ReadOnly WindowTitleColor As Color = Color.White
        Public Shared ReadOnly WindowTitleForeColor As Color = Color.FromArgb(74, 74, 74)

    End Class

End Namespace
