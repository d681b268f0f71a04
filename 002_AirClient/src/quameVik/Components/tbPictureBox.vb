Namespace Global.quameVik.Components

    ''' <summary>A picture box; Background is its back colour.</summary>
    Public Class tbPictureBox
        Inherits PictureBox

        Public Property ColorStroke As Color
        Public Property StrokeOpacity As Single

        Public Property Background As Color
            Get
                Return Me.BackColor
            End Get
            Set(ByVal value As Color)
                Me.BackColor = value
            End Set
        End Property

    End Class

    ''' <summary>A picture box with animated and disabled image slots.</summary>
    Public Class tbAnimatePictureBox
        Inherits PictureBox

        Public Property AnimateImage As Image
        Public Property DisabledAnimateImage As Image
        Public Property DisabledImage As Image

    End Class

End Namespace
