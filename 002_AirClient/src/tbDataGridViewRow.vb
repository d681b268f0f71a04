''' <summary>
''' Base row of the program's grids. A group row carries the group's caption.
''' </summary>
Public Class tbDataGridViewRow
    Inherits DataGridViewRow

    Public Sub New()
    End Sub

    Public Sub New(ByVal isGroup As Boolean, ByVal groupText As String)
        Me.IsGroup = isGroup
        Me.GroupText = groupText
    End Sub

    Public Property IsGroup As Boolean
    Public Property GroupText As String
End Class
