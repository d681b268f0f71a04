' A grid row of tbDataGridViewRow that carries an AirDevice in its Device property and leaves
' painting unchanged.
Imports System.Windows.Forms
Imports System.Drawing
Imports quameVik.Components
Imports quameVik.Core
Imports quameVik.Android


Public Class tbDataGridViewVNCRow
    Inherits tbDataGridViewRow
    Public Property Device As AirDevice

    Protected Overrides Sub Paint(graphics As System.Drawing.Graphics, clipBounds As System.Drawing.Rectangle,
                                  rowBounds As System.Drawing.Rectangle, rowIndex As Integer,
                                  rowState As System.Windows.Forms.DataGridViewElementStates,
                                  isFirstDisplayedRow As Boolean, isLastVisibleRow As Boolean)
        ' All drawing is done by the base row, so Device has no effect on how the row looks.
        MyBase.Paint(graphics, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow)
    End Sub

End Class
