' Defines the shapes an annotation layer can draw. Each element stores its geometry, a colour and
' a pen width when it is built, and paints itself onto whatever Graphics the caller passes to
' Draw. The base class holds the shared colour and width and draws nothing itself; each subclass
' overrides Draw for one shape. Elements keep no link to one another, so the caller decides the
' drawing order and which shapes end up on top.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class AnnotationElementBase
    Implements IAnnotationElement

    Protected mColor As Color
    ''' <summary>
    ''' Pen width in pixels. It is converted to Single when a Pen is built, and every subclass
    ''' constructor sets it together with mColor.
    ''' </summary>
    Protected mWidth As Integer

    Public Overridable Sub Draw(ByVal g As Graphics) Implements IAnnotationElement.Draw
    End Sub
End Class

Public Class RectangleElement
    Inherits AnnotationElementBase

    Private rect As Rectangle

    Public Sub New(ByVal rect As Rectangle, ByVal color As Color, ByVal intWidth As Integer)
        Me.rect = rect
        Me.mColor = color
        Me.mWidth = intWidth
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        ' Each Draw creates and disposes its own pen, so no GDI object is held between paints.
        Using p As New Pen(Me.mColor, Me.mWidth)
            g.DrawRectangle(p, Me.rect)
        End Using
    End Sub
End Class

Public Class CircleElement
    Inherits AnnotationElementBase


    Private cir As Rectangle

    Public Sub New(ByVal circle As Rectangle, ByVal color As Color, ByVal intWidth As Integer)
        Me.cir = circle
        Me.mColor = color
        Me.mWidth = intWidth
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        Using p As New Pen(Me.mColor, Me.mWidth)
            ' The ellipse is inscribed in the stored rectangle, so equal width and height give a
            ' circle.
            g.DrawEllipse(p, Me.cir)
        End Using
    End Sub
End Class

Public Class ArrowElement
    Inherits AnnotationElementBase

    Private arr As Rectangle

    Public Sub New(ByVal line As Rectangle, ByVal color As Color, ByVal intWidth As Integer)
        Me.arr = line
        Me.mColor = color
        Me.mWidth = intWidth
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        Using p As Pen = New Pen(Me.mColor, Me.mWidth)
            p.EndCap = LineCap.ArrowAnchor
            ' The rectangle is read as a segment from (X, Y) to (Right, Bottom), with the
            ' arrowhead at the far end. For (10, 20, 30, -5) the line runs from (10, 20) to (40,
            ' 15), pointing up and to the right.
            g.DrawLine(p, Me.arr.X, Me.arr.Y, Me.arr.Right, Me.arr.Bottom)
        End Using
    End Sub
End Class

Public Class TextElement
    Inherits AnnotationElementBase

    Private rectf As RectangleF
    Private mText As String
    Private mFont As Font

    Public Sub New(ByVal strText As String, ByVal rect As Rectangle, ByVal color As Color, ByVal intWidth As Integer)
        Me.rectf = rect
        Me.mText = strText
        ' The font is fixed at 17 points, generic serif. Only the top-left corner of the rectangle
        ' places the text.
        Me.mFont = New Font(FontFamily.GenericSerif, 17, FontStyle.Regular)
        Me.mColor = color
        Me.mWidth = intWidth
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        Using b As New SolidBrush(Me.mColor)
            g.DrawString(Me.mText, Me.mFont, b, Me.rectf.X, Me.rectf.Y)
        End Using
    End Sub
End Class

Public Class PathElement
    Inherits AnnotationElementBase


    Private myGraphicsPath As GraphicsPath

    Public Sub New(ByVal path As GraphicsPath, ByVal color As Color, ByVal intWidth As Integer)
        ' Keeps the caller's GraphicsPath object itself, so figures the caller later adds to that
        ' path appear on the next Draw.
        Me.myGraphicsPath = path
        Me.mColor = color
        Me.mWidth = intWidth
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics)
        ' Antialiasing is set on the caller's Graphics and stays set for everything drawn after
        ' this element in the same paint.
        g.SmoothingMode = SmoothingMode.AntiAlias
        Using p As New Pen(Me.mColor, Me.mWidth)
            g.DrawPath(p, Me.myGraphicsPath)
        End Using
    End Sub
End Class
