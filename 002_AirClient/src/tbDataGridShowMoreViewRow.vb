' Draws a grid row as a "show more" prompt instead of normal cells, and switches it to a loading
' message when IsLoading is set through SetLoading or SetNormal.
Imports System.Drawing.Imaging
Imports quameVik.Components

Public Class tbDataGridShowMoreViewRow
    Inherits tbDataGridViewRow

    Public Sub New()
        Me.IsLoading = False
    End Sub

    Public Sub New(isGroup As Boolean, groupText As String)
        MyBase.New(isGroup, groupText)
        Me.IsLoading = False
    End Sub


    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, rowBounds As Rectangle, rowIndex As Integer, rowState As DataGridViewElementStates, isFirstDisplayedRow As Boolean, isLastVisibleRow As Boolean)
        Dim backColorBrush As New SolidBrush(ColorTranslator.FromHtml("#F9F9F9"))
        graphics.FillRectangle(backColorBrush, rowBounds)
        backColorBrush.Dispose()
        Dim showMoreString As String = Lang.T("Clickto_show_more")

        ' Both messages are centred vertically using this measurement of the show-more text; with
        ' a 32-pixel row and 14-pixel text the top is rowBounds.Top + 9.
        Dim textSize As SizeF = graphics.MeasureString(showMoreString, If(Me.DefaultCellStyle.Font, Me.DataGridView.Font))


        Dim fontBrush As New SolidBrush(Color.FromArgb(&H99, &H99, &H99))
        Dim fontPoint = New Point(390, rowBounds.Top + (rowBounds.Height - textSize.Height) / 2)
        If Me.IsLoading Then
            showMoreString = Lang.T("Loading")
            ' The loading text keeps the same vertical position but starts 100 pixels further
            ' right, at x 490.
            fontPoint = New Point(390 + 100, rowBounds.Top + (rowBounds.Height - textSize.Height) / 2)
        End If

        graphics.DrawString(showMoreString, If(Me.DefaultCellStyle.Font, Me.DataGridView.Font), fontBrush, fontPoint)
        fontBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Differs from SetNormal only in the flag, which Paint reads to choose the message.
    ''' </summary>
    Public Sub SetLoading()
        Me.IsLoading = True
        Me.Height = 32
        Me.Cells(0).Value = 1
    End Sub
    Public Sub SetNormal()
        Me.IsLoading = False
        Me.Height = 32
        Me.Cells(0).Value = 1
    End Sub

    Public Property IsLoading As Boolean
End Class
