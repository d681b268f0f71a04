Namespace Global.quameVik.Components

    ''' <summary>A context menu strip.</summary>
    Public Class tbContextMenuStrip
        Inherits ContextMenuStrip
    End Class

    ''' <summary>A list view.</summary>
    Public Class tbListView
        Inherits ListView

        ''' <summary>Lays the columns out again.</summary>
        Public Sub RebuildColumns()
            Me.Refresh()
        End Sub

    End Class

    ''' <summary>The split line look of a row group.</summary>
    Public Class tbSplitStructure
    End Class

End Namespace
