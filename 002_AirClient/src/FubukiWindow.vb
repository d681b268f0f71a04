Namespace gaming

    ''' <summary>
    ''' Makes a window that floats over its parent stop taking the focus.
    ''' </summary>
    Public Class FubukiWindow

        Private Const GWL_EXSTYLE As Integer = -20
        Private Const WS_EX_NOACTIVATE As Integer = &H8000000

        <DllImport("user32.dll", EntryPoint:="GetWindowLong")>
        Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
        End Function

        <DllImport("user32.dll", EntryPoint:="SetWindowLong")>
        Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
        End Function

        ''' <summary>
        ''' blnUnActive True keeps hWnd from being activated by clicks, so the parent keeps the focus;
        ''' False lets it be activated again.
        ''' </summary>
        Public Sub SetFormUnActive(ByVal hWnd As IntPtr, ByVal hWndParent As IntPtr, ByVal blnUnActive As Boolean)
            Dim intStyle As Integer = GetWindowLong(hWnd, GWL_EXSTYLE)
            intStyle = If(blnUnActive, intStyle Or WS_EX_NOACTIVATE, intStyle And Not WS_EX_NOACTIVATE)
            SetWindowLong(hWnd, GWL_EXSTYLE, intStyle)
        End Sub

    End Class

End Namespace
