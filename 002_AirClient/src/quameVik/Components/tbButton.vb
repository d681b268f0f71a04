Namespace Global.quameVik.Components

    ''' <summary>
    ''' A flat button. It draws its normal, hover and pressed images (ButtonNormalImage and the
    ''' others) over the plain button, and DisabledImage when disabled.
    ''' </summary>
    Public Class tbButton
        Inherits Button

        ''' <summary>
        ''' Values held by the State property; painting follows mMouseState instead.
        ''' </summary>
        Public Enum StateType
            Normal = 0
            Hover = 1
            Pressed = 2
        End Enum

        ''' <summary>
        ''' Set by the mouse overrides and read by PickImage. It starts at MouseLeave, so the first
        ''' paint uses the normal images.
        ''' </summary>
        Private mMouseState As MouseStates = MouseStates.MouseLeave

        ''' <summary>Raised with every click, for the click log.</summary>
        Public Event Track As EventHandler(Of Global.quameVik.Android.AirEventArgs)

        ''' <summary>
        ''' Flat style with a zero border keeps the base from framing the images that OnPaint draws.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.FlatStyle = FlatStyle.Flat
            Me.FlatAppearance.BorderSize = 0
        End Sub

#Region "Properties"

        ''' <summary>
        ''' TextColor, btnForeColor and Color all read and write ForeColor, so setting any one of
        ''' them changes what the other two return.
        ''' </summary>
        Public Property TextColor As Color
            Get
                Return Me.ForeColor
            End Get
            Set(ByVal value As Color)
                Me.ForeColor = value
            End Set
        End Property

        Public Property btnForeColor As Color
            Get
                Return Me.ForeColor
            End Get
            Set(ByVal value As Color)
                Me.ForeColor = value
            End Set
        End Property

        ''' <summary>The text colour.</summary>
        Public Property Color As Color
            Get
                Return Me.ForeColor
            End Get
            Set(ByVal value As Color)
                Me.ForeColor = value
            End Set
        End Property

        ''' <summary>The button itself, for handlers attached to it.</summary>
        Public ReadOnly Property Button As System.Windows.Forms.Button
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' OnPaint reads ButtonNormalImage, ButtonMouseHoverImage, MouseOverBackgroundImage,
        ''' ButtonMouseClickImage, BindImage, DefaultImage, MouseOverImage, MouseDownImage and
        ''' DisabledImage. The other images, colours, sizes and flags in this region are stored and
        ''' returned without affecting drawing here.
        ''' </summary>
        Public Property ButtonNormalImage As Image
        Public Property MouseOverBackgroundImage As Image
        Public Property ButtonMouseHoverImage As Image
        Public Property ButtonMouseClickImage As Image
        Public Property BindImage As Image
        Public Property DefaultImage As Image
        Public Property MouseOverImage As Image
        Public Property MouseDownImage As Image
        Public Property DisabledImage As Image
        Public Property Back As Image
        Public Property Background As Image
        Public Property Border As Image
        Public Property Icon As Image
        Public Property btnMouseDown As Image
        Public Property btnMouseOver As Image
        Public Property ImageAfterClicked As Image
        Public Property ImageAfterMouseOver As Image
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property BorderColorMouseClick As Color
        Public Property BorderColorMouseHover As Color
        Public Property ColorAfterClicked As Color
        Public Property ColorAfterMouseOver As Color
        Public Property ColorFill As Color
        Public Property ColorFillSolid As Color
        Public Property ColorStroke As Color
        Public Property ColorTextEnabled As Color
        Public Property ColorTextHover As Color
        Public Property ColorTextPress As Color
        Public Property DisabledForeColor As Color
        Public Property FillColor As Color
        Public Property FillHoverColor As Color
        Public Property GrandientStartColor As Color
        Public Property GrandientEndColor As Color
        Public Property HighLightColor As Color
        Public Property LoadingBackcolor As Color
        Public Property MouseClickColor As Color
        Public Property MouseHoverColor As Color
        Public Property OnMouseDownBackColor As Color
        Public Property OnMouseDownColor As Color
        Public Property OnMouseOverBackColor As Color
        Public Property OnMouseOverColor As Color
        Public Property TextColorAfterClicked As Color
        Public Property TextColorAfterMouseOver As Color
        Public Property TextColorMouseClick As Color
        Public Property btnMouseDownColor As Color
        Public Property btnMouseOverColor As Color
        Public Property BorderRadius As Integer
        Public Property ConerRadius As Integer
        Public Property Radius As Integer
        Public Property IconHorizontalOffset As Integer
        Public Property IconVerticalOffset As Integer
        Public Property ScaleHeight As Integer
        Public Property ScaleWidth As Integer
        Public Property FillOpacity As Single
        Public Property StrokeOpacity As Single
        Public Property DrawBorder As Boolean
        Public Property IsLoading As Boolean
        Public Property IsOnMouseDown As Boolean
        Public Property IsPressed As Boolean
        Public Property IsSelected As Boolean
        Public Property NeedCustomPaint As Boolean
        Public Property Quad As Boolean
        Public Property ShowToolTip As Boolean
        Public Property selected As Boolean
        Public Property BuddyControl As Control
        Public Property DockOffset As Size
        ''' <summary>
        ''' The default is MiddleCenter, but OnPaint centres the icon whatever this holds.
        ''' </summary>
        Public Property IconAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property IconSize As Size
        Public Property LoadingImageSize As Size
        Public Property PushpinSpec As spec
        Public Property State As StateType
        Public Property StyleController As Object
        Public Property ToolTip As String
        Public Property Description_Row As String
        ''' <summary>
        ''' Starts at OneState and is read back as set.
        ''' </summary>
        Public Property ImgState As ImageState = ImageState.OneState

#End Region

        ''' <summary>
        ''' Same effect as setting ForeColor or any of its aliases.
        ''' </summary>
        Public Sub SetValue_FontColor(ByVal value As Color)
            Me.ForeColor = value
        End Sub

        ''' <summary>
        ''' Sets the base Button.Image, which the base paints; OnPaint may then draw its own images
        ''' over it.
        ''' </summary>
        Public Sub SetValue_Image(ByVal value As Image)
            Me.Image = value
        End Sub

        ''' <summary>
        ''' The base runs first, so Click handlers finish before Track is raised. Track comes only
        ''' through OnClick, including a click made with the keyboard.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent Track(Me, New Global.quameVik.Android.AirEventArgs())
        End Sub

#Region "Painting"

        ''' <summary>
        ''' Invalidate makes OnPaint run again, so the new state's image shows without waiting for
        ''' another repaint.
        ''' </summary>
        Private Sub SetMouseState(ByVal state As MouseStates)
            Me.mMouseState = state
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            Me.SetMouseState(MouseStates.MouseHover)
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            Me.SetMouseState(MouseStates.MouseLeave)
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Me.SetMouseState(MouseStates.MouseDown)
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' Goes back to hover rather than leave; the leave state is set only by OnMouseLeave.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Me.SetMouseState(MouseStates.MouseHover)
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>The image of the current mouse state, else the normal one.</summary>
        Private Function PickImage(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgDown As Image) As Image
            ' A pressed button with no down image falls through to the hover image, because
            ' MouseDown is not MouseLeave. With only a hover image set, pressing shows that hover
            ' image, and with neither set it shows the normal one.
            If Me.mMouseState = MouseStates.MouseDown AndAlso imgDown IsNot Nothing Then Return imgDown
            If Me.mMouseState <> MouseStates.MouseLeave AndAlso imgHover IsNot Nothing Then Return imgHover
            Return imgNormal
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' For the background's hover image, ButtonMouseHoverImage wins and
            ' MouseOverBackgroundImage is used only when it is Nothing.
            Dim imgBack As Image = Me.PickImage(Me.ButtonNormalImage, If(Me.ButtonMouseHoverImage, Me.MouseOverBackgroundImage), Me.ButtonMouseClickImage)
            ' For the icon's normal image, BindImage wins over DefaultImage.
            Dim imgIcon As Image = Me.PickImage(If(Me.BindImage, Me.DefaultImage), Me.MouseOverImage, Me.MouseDownImage)
            ' When disabled, DisabledImage replaces the icon in every mouse state, but the
            ' background still follows the mouse.
            If Not Me.Enabled AndAlso Me.DisabledImage IsNot Nothing Then imgIcon = Me.DisabledImage
            ' The stretched background covers the text the base painted, so the text is drawn
            ' again on top, always centred whatever TextAlign holds. Without a background the
            ' base's own text stays as painted.
            If imgBack IsNot Nothing Then
                e.Graphics.DrawImage(imgBack, Me.ClientRectangle)
                TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, Me.ClientRectangle, Me.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
            If imgIcon IsNot Nothing Then
                ' The icon is drawn at its own size and centred with integer division. A 24×24
                ' icon on a 100×40 button lands at (38, 8). An icon larger than the button gets
                ' negative offsets and is clipped at the edges.
                e.Graphics.DrawImage(imgIcon, (Me.Width - imgIcon.Width) \ 2, (Me.Height - imgIcon.Height) \ 2, imgIcon.Width, imgIcon.Height)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>A plain flat button with an extra image slot.</summary>
    Public Class tbButtonEx
        Inherits Button

        ''' <summary>
        ''' Stored and returned; the base Button does not draw it.
        ''' </summary>
        Public Property tbImage As Image

    End Class

End Namespace
