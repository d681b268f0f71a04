Namespace Global.quameVik.Components

    ''' <summary>Where the mouse is over a control.</summary>
    Public Enum MouseStates
        MouseLeave = 0
        MouseHover = 1
        MouseDown = 2
    End Enum

    ''' <summary>How many states a button image holds, side by side.</summary>
    Public Enum ImageState
        OneState = 1
        TwoState = 2
        ThreeState = 3
        FourState = 4
    End Enum

    Public Enum RadioStates
        Normal = 0
        Checked = 1
    End Enum

    Public Enum CheckStates
        Unchecked = 0
        Checked = 1
    End Enum

    Public Enum CheckTheme
        Normal = 0
        BlueCheck = 1
    End Enum

    ''' <summary>Image placement; the values are the matching ContentAlignment of the middle row.</summary>
    Public Enum ImageAlignment
        Near = ContentAlignment.MiddleLeft
        Center = ContentAlignment.MiddleCenter
        Far = ContentAlignment.MiddleRight
    End Enum

    <Flags()>
    Public Enum tbCorners
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
        All = 15
    End Enum

    Public Enum spec
        BUTTON_PUSHPIN_SPEC_NONE = 0
        BUTTON_PUSHPIN_SPEC_PIN = 1
    End Enum

End Namespace
