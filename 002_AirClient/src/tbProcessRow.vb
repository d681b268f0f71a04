''' <summary>
''' Base of the rows that show an item with its progress (device rows).
''' </summary>
Public Class tbProcessRow
    Inherits tbDataGridViewRow
End Class
