''' <summary>
''' What a grid cell knows of a cracked application; tbDataGridViewTextBoxCellEx carries it.
''' </summary>
Public Class CrakedInfo
End Class
