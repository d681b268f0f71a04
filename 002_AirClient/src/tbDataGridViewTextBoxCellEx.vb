Imports quameVik.Components
Imports quameVik.CoreFoundation

Public Class tbDataGridViewTextBoxCellEx
    Inherits quameVik.Components.tbDataGridViewTextBoxCell


    Public Property tbShowIconInfo As Boolean = True
    Public Property tbIconTranslucent As Boolean = True
    Public Property tbHasDelete As Boolean = True '是否有删除线
    Public Property tbButtonImgFirst As Image = Nothing '第一个按钮的背景

    Public Property CrackedInfo As CrakedInfo

    Protected Overrides Sub Paint(g As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, elementState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
        MyBase.Paint(g, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        ' Clipping to the cell keeps the text from spilling into neighbouring cells. ResetClip at
        ' the end stops the clip from affecting later painting on the same Graphics.
        g.SetClip(cellBounds)


        ' Paint the Text
        ' The text area is inset by the margins on every side. For example, a 100x30 cell with
        ' horizontal margin 5 and vertical margin 4 gives a 90x22 area starting 5 px right and 4
        ' px down.
        Dim paddedBounds As New Rectangle(cellBounds.Left + Me.tbHorizonMargin, cellBounds.Top + Me.tbVerticalMargin, cellBounds.Width - Me.tbHorizonMargin * 2, cellBounds.Height - Me.tbVerticalMargin * 2)
        ' No text is drawn when the cell has no value; the grid hands in the value to paint.
        If value IsNot Nothing Then

            g.DrawText(value.ToString(), Me.tbFont, Me.tbForeColor, cl:=Me.GetCanUseBounds(paddedBounds, g), ha:=Me.tbHoriAlignment, va:=VerticalAlignment.Center)


        End If


        g.ResetClip()

    End Sub
    Public Overrides Function Clone() As Object
        Return MyBase.Clone()
    End Function

    Protected Overrides Sub OnMouseDown(e As DataGridViewCellMouseEventArgs)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As DataGridViewCellMouseEventArgs)
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As DataGridViewCellMouseEventArgs)

    End Sub

    Protected Overrides Sub OnMouseLeave(rowIndex As Integer)
    End Sub

    Private Function SetButtonStyle(ByVal cellLoca As Point) As CellButtonStyle

    End Function

End Class
