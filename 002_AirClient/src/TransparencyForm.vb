''' <summary>
''' Borderless base of the tips and small overlays. It accepts a transparent back colour and draws
''' a one-pixel border in BorderColor when one is set.
''' </summary>
Public Class TransparencyForm
    Inherits Form

    Private mBorderColor As Color = Color.Empty

    Public Sub New()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
    End Sub

    Public Property BorderColor As Color
        Get
            Return Me.mBorderColor
        End Get
        Set(value As Color)
            Me.mBorderColor = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Me.mBorderColor.IsEmpty Then Return
        Using pen As New Pen(Me.mBorderColor)
            e.Graphics.DrawRectangle(pen, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
        End Using
    End Sub

End Class
