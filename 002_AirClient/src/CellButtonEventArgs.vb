''' <summary>
''' A click on (or hover over) a button drawn in a grid cell: the cell and which button.
''' </summary>
Public Class CellButtonEventArgs
    Inherits EventArgs

    Public Sub New(ByVal intRowIndex As Integer, ByVal intColumnIndex As Integer, ByVal style As CellButtonStyle)
        Me.RowIndex = intRowIndex
        Me.ColumnIndex = intColumnIndex
        Me.CellButton = style
    End Sub

    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property ColumnIndex As Integer
    Public ReadOnly Property CellButton As CellButtonStyle
End Class
