''' <summary>
''' Panel that moves an icon across itself while StartMoveCloud runs: MoveType 0/1 moves it left to
''' right / right to left, 2/3 top to bottom / bottom to top. With auto-dismiss the panel hides after
''' one pass.
''' </summary>
Public Class tbMoveCloudPanelEx
    Inherits tbMoveCloudPanel

    ''' <summary>
    ''' Every 40 ms tick moves the icon 2 pixels, about 50 pixels a second.
    ''' </summary>
    Private WithEvents tmrMove As New Timer() With {.Interval = 40}
    Private mIcon As Image
    Private mblnAutoDismiss As Boolean
    Private mblnIsInline As Boolean
    Private mintOffset As Integer

    Public Property CommonLocation As Boolean
    Public Property MoveType As Integer

    Public Sub StartMoveCloud(ByVal blnIsInline As Boolean, ByVal blnAutoDismiss As Boolean, ByVal icon As Image)
        Me.mblnIsInline = blnIsInline
        Me.mblnAutoDismiss = blnAutoDismiss
        ' With no icon given, a glyph sized to the panel's smaller side, at least 8, is used; for
        ' example a 30x20 panel gives 20.
        Me.mIcon = If(icon, frmPngBase.DrawGlyph("cloud", Math.Max(8, Math.Min(Me.Width, Me.Height))))
        ' Restarting always begins a new pass from the start edge.
        Me.mintOffset = 0
        Me.Visible = True
        Me.tmrMove.Start()
    End Sub

    Public Sub StopMoveCloud()
        Me.tmrMove.Stop()
        Me.Visible = False
        Me.Invalidate()
    End Sub

    Private Sub tmrMove_Tick(sender As Object, e As EventArgs) Handles tmrMove.Tick
        ' Types 0 and 1 travel the width; any other type travels the height.
        Dim intLength As Integer = If(Me.MoveType < 2, Me.Width, Me.Height)
        Me.mintOffset += 2
        ' Past the end of a pass, auto-dismiss stops and hides the panel; otherwise the offset
        ' wraps to 0 and the icon enters again.
        If Me.mintOffset > intLength Then
            If Me.mblnAutoDismiss Then
                Me.StopMoveCloud()
                Return
            End If
            Me.mintOffset = 0
        End If
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Once the timer stops, nothing is drawn even while the panel stays visible.
        If Me.mIcon Is Nothing OrElse Not Me.tmrMove.Enabled Then Return
        ' Subtracting the icon's size starts it just outside the edge. For example, width 100, a
        ' 20-pixel icon and type 0 give x -20 at offset 0 and x 80 at offset 100; type 1 mirrors
        ' this from x 100.
        Dim intPos As Integer = Me.mintOffset - If(Me.MoveType < 2, Me.mIcon.Width, Me.mIcon.Height)
        Select Case Me.MoveType
            Case 1 : e.Graphics.DrawImage(Me.mIcon, Me.Width - intPos - Me.mIcon.Width, (Me.Height - Me.mIcon.Height) \ 2)
            Case 2 : e.Graphics.DrawImage(Me.mIcon, (Me.Width - Me.mIcon.Width) \ 2, intPos)
            Case 3 : e.Graphics.DrawImage(Me.mIcon, (Me.Width - Me.mIcon.Width) \ 2, Me.Height - intPos - Me.mIcon.Height)
            Case Else : e.Graphics.DrawImage(Me.mIcon, intPos, (Me.Height - Me.mIcon.Height) \ 2)
        End Select
    End Sub
End Class
