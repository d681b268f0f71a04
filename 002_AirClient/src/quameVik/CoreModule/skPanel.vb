Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Panel of the sk* skin.
    ''' </summary>
    Public Class skPanel
        Inherits System.Windows.Forms.Panel

        Public Property Theme As EnmControlTheme
        Public Property drawMode As quameVik.PaintMode
        Public Property CloseImage As Image
        Public Property ImageLeft As Image
        Public Property ImageRight As Image

        ''' <summary>
        ''' Background colour; the panel paints it as its BackColor.
        ''' </summary>
        Public Property BackGroundColor As Color
            Get
                Return Me.BackColor
            End Get
            Set(value As Color)
                Me.BackColor = value
            End Set
        End Property

    End Class

End Namespace
