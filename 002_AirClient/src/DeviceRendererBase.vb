''' <summary>
''' Draws one device item of an owner-drawn device list. RenderItem returns True when it drew the
''' item; the base draws only the background.
''' </summary>
Public MustInherit Class DeviceRendererBase

    Public Overridable Function RenderItem(ByVal e As DrawListViewItemEventArgs, ByVal g As Graphics, ByVal itemBounds As Rectangle, ByVal rowObject As Object) As Boolean
        Me.DrawBackground(g, itemBounds)
        Return True
    End Function

    Protected Overridable Sub DrawBackground(ByVal g As Graphics, ByVal r As Rectangle)
        g.FillRectangle(Brushes.White, r)
    End Sub

End Class
