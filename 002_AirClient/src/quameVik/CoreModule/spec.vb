Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Colour theme of the sk* controls.
    ''' </summary>
    Public Enum EnmControlTheme
        WhiteTheme = 0
    End Enum

    ''' <summary>
    ''' Style presets the designers assign to skButton.
    ''' </summary>
    Public NotInheritable Class spec

        Public Const LINK_LABEL_BACKGROUND_IMAGE_DEFAULT As Integer = 0
        Public Const BACKGROUND_IMAGE_NOTICE_NONE As Integer = 0
        Public Const COLOR_HOT_DEFAULT As Integer = 0
        Public Const STRING_LOCATION_CENTER_DEFAULT As Integer = 0
        Public Const ROUND_CORNER_PNLKIT_DEFAULT As Integer = 0
        Public Const DEFAULT_IMAGE_ALPHA_DEFAULT As Integer = 0
        Public Const COLOR_SPLIT_PANEL_DEFAULT As Integer = 0

        Public Enum BUTTON_SPEC
            LARGE = 0
        End Enum

        Public Enum BUTTON_STYPE
            ROUND_CORNER = 0
        End Enum

    End Class

End Namespace

Namespace Global.quameVik

    ''' <summary>
    ''' Division line drawn beside a toolbar button.
    ''' </summary>
    Public Enum ToolbarDivLine
        None = 0
    End Enum

    ''' <summary>
    ''' How a panel paints its background.
    ''' </summary>
    Public Enum PaintMode
        Solid = 0
    End Enum

End Namespace
