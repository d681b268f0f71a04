Partial Class tbDataGridViewContactRow

    ''' <summary>
    ''' The row has no components of its own: its cells come from the grid's columns.
    ''' </summary>
    Private Sub InitializeComponent()
    End Sub

End Class
