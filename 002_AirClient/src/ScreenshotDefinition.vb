''' <summary>
''' Picture quality of the mirrored screen. No member is 0, so every quality reads as True.
''' </summary>
Public Enum ScreenshotDefinition As Integer
    LD = 1
    SD = 2
    HD = 3
End Enum
