''' <summary>
''' Kind of a touch sent to the device, numbered as Android's MotionEvent actions.
''' </summary>
Public Enum TouchKindType As Integer
    Down = 0
    Up = 1
    Move = 2
End Enum
