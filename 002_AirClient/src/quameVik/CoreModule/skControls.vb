Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Label of the sk* skin; the standard label paints its text.
    ''' </summary>
    Public Class skLabel
        Inherits System.Windows.Forms.Label

        Public Property BorderRadius As Integer
        Public Property ClickColor As Color
        Public Property IsMultiline As Boolean
        Public Property IsPressed As Boolean
        Public Property IsSelected As Boolean
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
        Public Property TextColor As Color
        Public Property TextColor2 As Color
    End Class

    ''' <summary>
    ''' Radio button of the sk* skin.
    ''' </summary>
    Public Class skRadioButton
        Inherits System.Windows.Forms.RadioButton

        Public Property Theme As EnmControlTheme
    End Class

    ''' <summary>
    ''' Picture box of the sk* skin.
    ''' </summary>
    Public Class skPictureBox
        Inherits System.Windows.Forms.PictureBox
    End Class

    ''' <summary>
    ''' Text box of the sk* skin.
    ''' </summary>
    Public Class skTextBoxNew
        Inherits System.Windows.Forms.TextBox
    End Class

    ''' <summary>
    ''' Context menu of the sk* skin.
    ''' </summary>
    Public Class skContextMenuStrip
        Inherits System.Windows.Forms.ContextMenuStrip
    End Class

    ''' <summary>
    ''' Event data of a clicked sk* item.
    ''' </summary>
    Public Class skItemInfo
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Link label of the sk* skin; FontSize and FontStyle change its font.
    ''' </summary>
    Public Class skLinkLabel
        Inherits System.Windows.Forms.LinkLabel

        Public Property SpecCustomFont As Boolean

        Public Property FontSize As Single
            Get
                Return Me.Font.Size
            End Get
            Set(value As Single)
                Me.Font = New Font(Me.Font.FontFamily, value, Me.Font.Style, GraphicsUnit.Point)
            End Set
        End Property

        Public Property FontStyle As FontStyle
            Get
                Return Me.Font.Style
            End Get
            Set(value As FontStyle)
                Me.Font = New Font(Me.Font, value)
            End Set
        End Property
    End Class

End Namespace
