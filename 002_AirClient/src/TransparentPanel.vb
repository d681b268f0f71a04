''' <summary>
''' Background painting is skipped so controls behind the panel show through.
''' </summary>
Public Class TransparentPanel
    Inherits Panel

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' WS_EX_TRANSPARENT: the windows behind the panel paint first, so they show through.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H20
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        '不要调用基类OnPaintBackground函数！基类的实现中会把背景刷成窗体颜色！
    End Sub
End Class
