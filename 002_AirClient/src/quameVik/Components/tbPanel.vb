Namespace Global.quameVik.Components

    ''' <summary>
    ''' A panel that draws its own borders (per side, by BorderSides or all round) and, with
    ''' AddDragFormControl, moves its form while the left button drags it.
    ''' </summary>
    Public Class tbPanel
        Inherits Panel

        Public Enum BORDER_STYLE
            NONE = 0
            FULL = 1
        End Enum

        Private mblnDragging As Boolean
        Private mPointDown As Point

        Public Sub New()
            MyBase.New()
            ' Double buffering lets the border strips and the repaints during a form drag draw
            ' without flicker.
            Me.DoubleBuffered = True
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

#Region "Properties"

        Public Property PanelBackColor As Color
            Get
                Return Me.BackColor
            End Get
            Set(ByVal value As Color)
                Me.BackColor = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows hides Panel.BorderStyle only when the panel is reached through a tbPanel
        ''' reference; code holding it as a Panel still sets the inherited native border.
        ''' </summary>
        Public Shadows Property BorderStyle As BORDER_STYLE = BORDER_STYLE.NONE
        Public Property BorderSides As ToolStripStatusLabelBorderSides = ToolStripStatusLabelBorderSides.None
        Public Property BorderColor As Color = Color.Gray
        Public Property BorderThickness As Single = 1
        Public Property BorderTop As Integer
        Public Property BorderLeft As Integer
        Public Property BorderRight As Integer
        Public Property BorderBottom As Integer
        Public Property AddDragFormControl As Boolean
        Public Property BackSpacingX As Integer
        Public Property BackSpacingY As Integer
        Public Property FillColor As Color
        Public Property Radius As Integer
        Public Property RoundCorner As Boolean
        Public Property RoundCornerRadius As Integer
        Public Property RoundCorners As tbCorners = tbCorners.None

        Public Property Minimum As Size
            Get
                Return Me.MinimumSize
            End Get
            Set(ByVal value As Size)
                Me.MinimumSize = value
            End Set
        End Property

#End Region

        Public Sub Add(ByVal ctrl As Control)
            Me.Controls.Add(ctrl)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The full-border width is the thickness rounded by CInt and at least 1, for example
            ' 2.6 gives 3 and 0.4 gives 1; with NONE it adds nothing.
            Dim intFull As Integer = If(Me.BorderStyle = BORDER_STYLE.FULL, Math.Max(1, CInt(Me.BorderThickness)), 0)
            ' Each side takes the largest of its own Border* value, the full width and 1 if
            ' BorderSides has that side. For example BorderLeft 0, NONE and BorderSides Left give
            ' 1, while BorderLeft 4 with FULL at thickness 2 gives 4.
            Dim intLeft As Integer = Math.Max(Math.Max(Me.BorderLeft, intFull), If((Me.BorderSides And ToolStripStatusLabelBorderSides.Left) <> 0, 1, 0))
            Dim intTop As Integer = Math.Max(Math.Max(Me.BorderTop, intFull), If((Me.BorderSides And ToolStripStatusLabelBorderSides.Top) <> 0, 1, 0))
            Dim intRight As Integer = Math.Max(Math.Max(Me.BorderRight, intFull), If((Me.BorderSides And ToolStripStatusLabelBorderSides.Right) <> 0, 1, 0))
            Dim intBottom As Integer = Math.Max(Math.Max(Me.BorderBottom, intFull), If((Me.BorderSides And ToolStripStatusLabelBorderSides.Bottom) <> 0, 1, 0))
            ' All four strips share BorderColor and are filled after the base painting, so they
            ' lie over the background along the edges.
            Using br As New SolidBrush(Me.BorderColor)
                e.Graphics.FillRectangle(br, 0, 0, intLeft, Me.Height)
                e.Graphics.FillRectangle(br, 0, 0, Me.Width, intTop)
                ' The right and bottom strips are measured in from Width and Height, so a width of
                ' 0 on a side draws nothing there.
                e.Graphics.FillRectangle(br, Me.Width - intRight, 0, intRight, Me.Height)
                e.Graphics.FillRectangle(br, 0, Me.Height - intBottom, Me.Width, intBottom)
            End Using
        End Sub

#Region "Drag the form"

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' A drag starts only with AddDragFormControl set and the left button; any other button
            ' clears the flag.
            Me.mblnDragging = Me.AddDragFormControl AndAlso e.Button = MouseButtons.Left
            ' Screen coordinates are used because the form moves under the cursor; client
            ' coordinates would shift with every move.
            Me.mPointDown = Control.MousePosition
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim frm As Form = Me.FindForm()
            If Not Me.mblnDragging OrElse frm Is Nothing Then Return
            Dim pt As Point = Control.MousePosition
            ' The form moves by the cursor's change since the last point. For example, down at
            ' (100,100) and a move to (105,98) shifts the form by +5, -2; storing pt keeps each
            ' step relative to the previous one.
            frm.Location = New Point(frm.Left + pt.X - Me.mPointDown.X, frm.Top + pt.Y - Me.mPointDown.Y)
            Me.mPointDown = pt
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' Releasing any button ends the drag.
            Me.mblnDragging = False
        End Sub

#End Region

    End Class

End Namespace
