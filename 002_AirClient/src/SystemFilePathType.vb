''' <summary>
''' Whether a path entered by text means the folder's own files or everything below it.
''' </summary>
Public Enum SystemFilePathType As Integer
    Current = 0
    Recursive = 1
End Enum
