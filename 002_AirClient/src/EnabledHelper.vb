''' <summary>
''' Declares the user32 SetWindowLong and GetWindowLong entry points with the GWL_STYLE index and
''' the WS_DISABLED bit, for reading and changing a window's disabled style.
''' </summary>
Public Class EnabledHelper
    Public Declare Function SetWindowLong Lib "user32.dll" Alias "SetWindowLong" (hWnd As IntPtr, nIndex As Int32, dwNewLong As Int32) As Int32
    '设置窗体属性
    Public Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLong" (hWnd As IntPtr, nIndex As Int32) As Int32   '获取窗体当前属性设置
    Public Const GWL_STYLE As Integer = (-16)
    Public Const WS_DISABLED As Integer = &H8000000

    Public Shared Sub SetControlEnabled(ctrl As Control, enabled As Boolean)

    End Sub
End Class
