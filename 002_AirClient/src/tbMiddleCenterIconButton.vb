''' <summary>
''' Flat button that shows its image in the middle and its text below it.
''' </summary>
Public Class tbMiddleCenterIconButton
    Inherits Button

    Public Sub New()
        Me.FlatStyle = FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 0
        Me.ImageAlign = ContentAlignment.MiddleCenter
        Me.TextAlign = ContentAlignment.BottomCenter
        Me.TextImageRelation = TextImageRelation.ImageAboveText
        Me.Cursor = Cursors.Hand
    End Sub
End Class
