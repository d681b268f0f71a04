' Adds four events to the grid, each raised only through its matching public On method: the
' cell-button and tooltip events pass the grid as sender with CellButtonEventArgs, while the
' collect events pass just a row index, plus a show flag for the tip.
Imports quameVik.Components

Public Class tbDataGridViewEx
    Inherits quameVik.Components.tbDataGridView


    Public Event CellButtonClick As EventHandler(Of CellButtonEventArgs)
    Public Event ShowToolTip As EventHandler(Of CellButtonEventArgs)
    Public Event ShowCollectToolTip(ByVal rowIndex As Integer, ByVal isShowTip As Boolean) '显示收藏提示
    Public Event CellCollectButtonClick(ByVal rowIndex As Integer) '点击收藏按钮


    '点击
    Public Sub OnCellButtonClick(ByVal e As CellButtonEventArgs)
        RaiseEvent CellButtonClick(Me, e)
    End Sub
    '显示提示
    Public Sub OnShowToolTip(ByVal e As CellButtonEventArgs)
        RaiseEvent ShowToolTip(Me, e)
    End Sub
    Public Sub OnShowCollectToolTip(ByVal rowIndex As Integer, ByVal isShowTip As Boolean)
        RaiseEvent ShowCollectToolTip(rowIndex, isShowTip)
    End Sub
    Public Sub OnCollectCellButtonClick(ByVal rowIndex As Integer)
        RaiseEvent CellCollectButtonClick(rowIndex)
    End Sub


    Protected Overrides Sub OnCellMouseUp(e As DataGridViewCellMouseEventArgs)
        MyBase.OnCellMouseUp(e)
    End Sub

    ''' <summary>
    ''' Reports every command key as handled without calling the base, so the grid never acts on
    ''' those keys.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Return True
    End Function

End Class
