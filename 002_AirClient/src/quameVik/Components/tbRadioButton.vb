Namespace Global.quameVik.Components

    ''' <summary>
    ''' A radio button. With a CheckedImage it draws only its image (CheckedImage when checked,
    ''' HoverImage under the mouse, else Image) on BackImage, and its text after the image.
    ''' </summary>
    Public Class tbRadioButton
        Inherits RadioButton

        ''' <summary>
        ''' Set by OnMouseEnter, cleared by OnMouseLeave and read by OnPaint to choose HoverImage
        ''' and to show BackImage.
        ''' </summary>
        Private mblnHover As Boolean

        Public Property CheckedImage As Image
        Public Property HoverImage As Image
        Public Property BackImage As Image
        Public Property TextPadding As Padding

        Public Property State As RadioStates
            Get
                Return If(Me.Checked, RadioStates.Checked, RadioStates.Normal)
            End Get
            Set(ByVal value As RadioStates)
                ' Any value other than RadioStates.Checked unchecks the button.
                Me.Checked = (value = RadioStates.Checked)
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            Me.mblnHover = True
            ' Repaints so the hover image and BackImage appear or vanish at once.
            Me.Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            Me.mblnHover = False
            Me.Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Without a CheckedImage the standard radio painting runs, and HoverImage, BackImage
            ' and TextPadding have no effect.
            If Me.CheckedImage Is Nothing Then
                MyBase.OnPaint(e)
                Return
            End If
            ' A fully transparent BackColor clears with the parent's colour instead; with no
            ' parent, the transparent colour itself is used.
            e.Graphics.Clear(If(Me.BackColor.A = 0 AndAlso Me.Parent IsNot Nothing, Me.Parent.BackColor, Me.BackColor))
            ' BackImage is stretched over the whole client area, and only while checked or
            ' hovered.
            If Me.BackImage IsNot Nothing AndAlso (Me.Checked OrElse Me.mblnHover) Then e.Graphics.DrawImage(Me.BackImage, Me.ClientRectangle)
            ' Checked always shows CheckedImage; otherwise HoverImage under the mouse if it is
            ' set, else Image, which may be Nothing and then nothing is drawn.
            Dim img As Image = If(Me.Checked, Me.CheckedImage, If(Me.mblnHover AndAlso Me.HoverImage IsNot Nothing, Me.HoverImage, Me.Image))
            Dim intLeft As Integer = Me.TextPadding.Left
            If img IsNot Nothing Then
                ' The image is clipped to the control's size and centred vertically.
                Dim intW As Integer = Math.Min(img.Width, Me.Width)
                Dim intH As Integer = Math.Min(img.Height, Me.Height)
                ' With no text the image is centred horizontally, for example width 100 and image
                ' 20 give x 40; with text it sits at the left edge.
                Dim intX As Integer = If(String.IsNullOrEmpty(Me.Text), (Me.Width - intW) \ 2, 0)
                e.Graphics.DrawImage(img, intX, (Me.Height - intH) \ 2, intW, intH)
                ' The text starts after the padding and the image, for example TextPadding.Left 4
                ' and a 20-pixel image at x 0 give 24.
                intLeft += intX + intW
            End If
            If Not String.IsNullOrEmpty(Me.Text) Then
                TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Rectangle(intLeft, 0, Me.Width - intLeft, Me.Height), Me.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

    End Class

    ''' <summary>A check box whose Value, State and Checked are one flag; ValueChanged follows CheckedChanged.</summary>
    Public Class tbCheckBox
        Inherits CheckBox

        Public Event ValueChanged As EventHandler

        Public Property Theme As CheckTheme
        Public Property CheckedBackColor As Color
        Public Property CheckedBorderColor As Color
        Public Property FillColor As Color
        Public Property CornerRadius As Integer
        Public Property TextIndent As Integer

        Public Property Value As Boolean
            Get
                Return Me.Checked
            End Get
            Set(ByVal value As Boolean)
                Me.Checked = value
            End Set
        End Property

        Public Property State As CheckStates
            Get
                Return If(Me.Checked, CheckStates.Checked, CheckStates.Unchecked)
            End Get
            Set(ByVal value As CheckStates)
                Me.Checked = (value = CheckStates.Checked)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            ' Raised after the base handler, so CheckedChanged handlers run first; it fires for
            ' changes made through Value, State or Checked alike.
            RaiseEvent ValueChanged(Me, e)
        End Sub

    End Class

End Namespace
