Public Enum AAThemeStyle As Integer
    Light = 0
    Dark = 1
End Enum

''' <summary>
''' Text box with a border and margin colour and a theme. OnInputBox is raised when the box is
''' entered for typing.
''' </summary>
Public Class tbTextBoxEx
    Inherits TextBox

    Public Event OnInputBox As EventHandler

    Private mThemeStyle As AAThemeStyle = AAThemeStyle.Light

    Public Property BorderColor As Color = Color.Gainsboro
    Public Property MarginColor As Color = Color.White
    Public Property WaterMarkForeColor As Color = Color.DarkGray

    Public Property ThemeStyle As AAThemeStyle
        Get
            Return Me.mThemeStyle
        End Get
        Set(value As AAThemeStyle)
            Me.mThemeStyle = value
            If value = AAThemeStyle.Dark Then
                Me.BackColor = Color.FromArgb(45, 45, 48)
                Me.ForeColor = Color.White
            End If
        End Set
    End Property

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        RaiseEvent OnInputBox(Me, e)
    End Sub
End Class
