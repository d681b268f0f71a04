Namespace Global.quameVik.Components

    Public Enum VerticalAlignment
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    ''' <summary>A data grid view.</summary>
    Public Class tbDataGridView
        Inherits DataGridView
    End Class

    ''' <summary>A text cell whose value is painted with its own font, colour, margins and alignment (by the derived cell): the base paints all but the text.</summary>
    Public Class tbDataGridViewTextBoxCell
        Inherits DataGridViewTextBoxCell

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(g, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        End Sub

        Public Property tbFont As Font = Control.DefaultFont
        Public Property tbForeColor As Color = Color.Black
        Public Property tbHorizonMargin As Integer
        Public Property tbVerticalMargin As Integer
        Public Property tbHoriAlignment As HorizontalAlignment = HorizontalAlignment.Left

        ''' <summary>The part of the given bounds left for text.</summary>
        Protected Overridable Function GetCanUseBounds(ByVal rect As Rectangle, ByVal g As Graphics) As Rectangle
            Return rect
        End Function

    End Class

    ''' <summary>A check box cell.</summary>
    Public Class tbDataGridViewCheckBoxCell
        Inherits DataGridViewCheckBoxCell
    End Class

    ''' <summary>A combo box cell that can mark its choice as the recommended one.</summary>
    Public Class tbDataGridViewComboBoxCell
        Inherits DataGridViewComboBoxCell

        Public Property IsRecommended As Boolean

    End Class

    Public Module GraphicsExtension

        ''' <summary>Draws text in a rectangle, aligned as asked, ending with an ellipsis when it does not fit.</summary>
        <Extension()>
        Public Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal cl As Rectangle, Optional ByVal ha As HorizontalAlignment = HorizontalAlignment.Left, Optional ByVal va As VerticalAlignment = VerticalAlignment.Center)
            Dim flags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            flags = flags Or If(ha = HorizontalAlignment.Center, TextFormatFlags.HorizontalCenter, If(ha = HorizontalAlignment.Right, TextFormatFlags.Right, TextFormatFlags.Left))
            flags = flags Or If(va = VerticalAlignment.Top, TextFormatFlags.Top, If(va = VerticalAlignment.Bottom, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter))
            TextRenderer.DrawText(g, text, font, cl, color, flags)
        End Sub

    End Module

End Namespace
