Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Button of the sk* skin; the standard button paints its text, image and background.
    ''' </summary>
    Public Class skButton
        Inherits System.Windows.Forms.Button

        ''' <summary>
        ''' The clickable button itself (handlers attach to Button.Click).
        ''' </summary>
        Public ReadOnly Property Button As System.Windows.Forms.Button
            Get
                ' Returns the control itself, so a handler attached through Button.Click is the
                ' same as one attached to this button's Click.
                Return Me
            End Get
        End Property

#Region "Skin properties"
        ''' <summary>
        ''' EnmControlTheme has only WhiteTheme, its zero member, so a new button starts on it.
        ''' </summary>
        Public Property Theme As EnmControlTheme
        ''' <summary>
        ''' Starts at ToolbarDivLine.None, that enum's zero and only member.
        ''' </summary>
        Public Property ShowDivisionLine As quameVik.ToolbarDivLine
        Public Property IsPngImage As Boolean
        ''' <summary>
        ''' Starts at PictureBoxSizeMode.Normal, the zero value.
        ''' </summary>
        Public Property sizeMode As PictureBoxSizeMode
        ''' <summary>
        ''' The Color properties start as Color.Empty, which has alpha 0 but is not equal to
        ''' Color.Transparent.
        ''' </summary>
        Public Property BackColorTop As Color
        Public Property BackColorTopSelected As Color
        Public Property BackColorBottom As Color
        Public Property BackColorBottomSelected As Color
        Public Property BackColorFour As Color
        Public Property BackColorFourSelected As Color
        Public Property OverBackColor As Color
        Public Property OverBackColorTop As Color
        Public Property OverBackColorBottom As Color
        Public Property OverBackColorFour As Color
        ''' <summary>
        ''' Byte keeps the alpha within 0 to 255, and it starts at 0; ImageAlpha is the same.
        ''' </summary>
        Public Property BackgroundImageAlpha As Byte
        Public Property BackgroundImageColor As Color
        Public Property BackgroundImageSpec As Integer
        Public Property BackgroundRightTopCorner As Boolean
        Public Property BackgroundRightBottomCorner As Boolean
        Public Property ColorFill As Color
        Public Property ColorFillSolid As Color
        Public Property ColorStroke As Color
        ''' <summary>
        ''' The opacities are Singles with no range check here, and both start at 0.
        ''' </summary>
        Public Property FillOpacity As Single
        Public Property StrokeOpacity As Single
        Public Property CustomColorText As Boolean
        Public Property ColorTextEnabled As Color
        Public Property ColorTextHover As Color
        Public Property ColorTextPress As Color
        Public Property FrameColor As Color
        Public Property FrameMessage As String
        Public Property ShowFrame As Boolean
        Public Property Highlight As Boolean
        Public Property ImageAlpha As Byte
        Public Property RealTimeColor As Boolean
        Public Property ScaleWidth As Integer
        Public Property ScaleHeight As Integer
        ''' <summary>
        ''' These Spec* values are plain Integers starting at 0; the spec class's Integer constants
        ''' are all 0 as well, so assigning one of them leaves the value unchanged.
        ''' </summary>
        Public Property SpecBackgroundImageNotice As Integer
        Public Property SpecColorHot As Integer
        Public Property SpecLocationFrameMessage As Integer
        Public Property SpecRoundCornerFrame As Integer
        Public Property SpecSingleColor As Integer
        Public Property SpecSplitPanelColor As Integer
        ''' <summary>
        ''' SpecSize and SpecStyle start at LARGE and ROUND_CORNER, the only member of each enum.
        ''' </summary>
        Public Property SpecSize As spec.BUTTON_SPEC
        Public Property SpecStyle As spec.BUTTON_STYPE
        Public Property SplitPanelColor As Color
        Public Property SplitPanelWidth As Integer
        Public Property TextDrawRectangleF As Boolean
        Public Property UnderLineColor As Color
        ''' <summary>
        ''' UnderLineHeight is a Single and starts at 0.
        ''' </summary>
        Public Property UnderLineHeight As Single
        Public Property UseCustomFont As Boolean
#End Region

    End Class

End Namespace
