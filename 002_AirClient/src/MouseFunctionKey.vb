''' <summary>
''' The Android function keys the remote control sends.
''' </summary>
Public Enum MouseFunctionKey As Integer
    Back = 0
    Home = 1
    Menu = 2
End Enum
