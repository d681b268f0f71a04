Namespace Global.quameVik.Components

    ''' <summary>A label.</summary>
    Public Class tbLabel
        Inherits Label

        Public Property EnabledVisualEffect As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Runs the parameterless constructor first, then adds the label to the container, so
        ''' disposing the container also disposes the label.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

    End Class

    ''' <summary>A label whose Rolltext, when set, is its text.</summary>
    Public Class tbRollTextLabel
        Inherits Label

        Public Property Rolltime As Short
        Public Property SI_RollIsShifted As Boolean
        Public Property SI_ShowScrollBar As Boolean

        ''' <summary>
        ''' Reads and writes the inherited TextAlign, so setting either property changes both.
        ''' </summary>
        Public Property TextAlignV As ContentAlignment
            Get
                Return Me.TextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                Me.TextAlign = value
            End Set
        End Property

        Public Property Rolltext As String
            Get
                Return Me.Text
            End Get
            Set(ByVal value As String)
                ' A Nothing value is ignored and the label keeps its current text; any other
                ' string, empty included, replaces it.
                If value IsNot Nothing Then Me.Text = value
            End Set
        End Property

    End Class

End Namespace
