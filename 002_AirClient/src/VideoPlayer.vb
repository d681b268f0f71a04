' Wraps a host WinForms control and tracks one mouse press at a time from its events. Enter and
' leave are re-raised with the wrapper as sender. A press records its start point, button and
' time, a move marks the press as a drag once it strays far enough, and a release ends it.
' Location scales control pixels down by SizeZoomRatio.
Imports quameVik.Android
Imports quameVik.CoreCefControl


Public Class AirMirrorView

        Public Event MouseEnter As EventHandler(Of EventArgs)
        Public Event MouseLeave As EventHandler(Of EventArgs)
        Public Event MouseDown As EventHandler(Of MouseEventArgs)
        Public Event MouseMove As EventHandler(Of MouseEventArgs)
        Public Event MouseUp As EventHandler(Of MouseEventArgs)

        Public Property Mode() As AirViewMode
        Public Property SizeZoomRatio As Double
        Public Property HasManualZoom As Boolean = True
        Private Host As System.Windows.Forms.Control
        Private MouseKey As MouseButtons

        Public Sub New(dev As AirDevice, view As System.Windows.Forms.Control)
            Host = view
            AddHandler view.MouseEnter, AddressOf OnMouseEnter
            AddHandler view.MouseLeave, AddressOf OnMouseLeave
            AddHandler view.MouseDown, AddressOf OnMouseDown
            AddHandler view.MouseMove, AddressOf OnMouseMove
            AddHandler view.MouseUp, AddressOf OnMouseUp
        End Sub

        Public Sub Dispose()
        End Sub

    Protected Overridable Sub OnMouseEnter(sender As Object, e As EventArgs)
        RaiseEvent MouseEnter(Me, e)
    End Sub

    Protected Overridable Sub OnMouseLeave(sender As Object, e As EventArgs)
        RaiseEvent MouseLeave(Me, e)
    End Sub

    Private lastMouseDownPoint As Point
    Private Function Location(ByVal e As MouseEventArgs) As Point
        ' Example: with SizeZoomRatio 2, a click at (300, 120) maps to (150, 60).
        Return New Point(CInt(e.X / SizeZoomRatio), CInt(e.Y / SizeZoomRatio))
    End Function

    Dim lastOffsetPoint As Point
    Dim touchDown As Boolean
    Dim hasMoved As Boolean
    Dim lastTouchTime As Long

    Protected Overridable Sub OnMouseDown(sender As Object, e As MouseEventArgs)
        ' The press point stays fixed until the next press, so later moves are measured against it
        ' rather than against the previous move.
        lastOffsetPoint = New Point(e.X, e.Y)
        touchDown = True
        hasMoved = False
        MouseKey = e.Button
        ' Time is kept in milliseconds, with integer division discarding the leftover ticks.
        lastTouchTime = DateTime.Now.Ticks \ TimeSpan.TicksPerMillisecond
    End Sub

    Dim IsDoubleFingersDown As Boolean
    Protected Overridable Sub OnMouseMove(sender As Object, e As MouseEventArgs)
        If touchDown Then
            Dim p = e.Location
            ' A move counts once either axis differs by more than 10 pixels; pressed at (100,
            ' 100), a move to (105, 112) qualifies through Y.
            Dim touchMove = Math.Abs(lastOffsetPoint.X - p.X) > 10 OrElse Math.Abs(lastOffsetPoint.Y - p.Y) > 10
            If Not hasMoved AndAlso touchMove Then
                hasMoved = True
            End If
        End If
    End Sub

    Protected Sub OnMouseUp(sender As Object, e As MouseEventArgs)
        touchDown = False
    End Sub

End Class

Public Class ScreenshotDefinitionEventArgs
    Inherits EventArgs
    Public Quality As ScreenshotDefinition
    Public Sub New(ByVal quality As ScreenshotDefinition)
        Me.Quality = quality
    End Sub
End Class
