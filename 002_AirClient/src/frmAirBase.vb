''' <summary>
''' Base of the push/delete dialogs and guides: a title bar (FormBarControls
''' drag the window), the dialog colours and button images, and a simple layout helper.
''' </summary>
Public Class frmAirBase
    Inherits frmPngBase

    Protected Const COL_NAME As String = "colName"

    ''' <summary>
    ''' The parameterless constructor creates this, so every form has a Coordinate bound to its own
    ''' Resize event.
    ''' </summary>
    Protected mCoordinate As Coordinate
    Protected lvw As ObjectListView
    Protected AAToolTip As New SuperToolTip()
    Protected clrFormTitle2 As Color = Color.FromArgb(51, 51, 51)
    Protected clrButton2 As Color = Color.White
    ''' <summary>
    ''' Field initialisers run for each instance, so every form builds its own two 100x30
    ''' solid-colour bitmaps through CreateButtonImage.
    ''' </summary>
    Protected imgMainButton As Image = CreateButtonImage(Color.FromArgb(48, 142, 239))
    Protected imgSecondButton As Image = CreateButtonImage(Color.FromArgb(230, 230, 230))

    Private mApplication As IApplication
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so the first assignment to FormBarControls can
    ''' loop over the old controls without a null check.
    ''' </summary>
    Private mFormBarControls As Control() = New Control() {}

    Public Property PInvokeSetWindowCornerClient As Boolean
    Public Property BorderCorlor As Color
    Public Property CornerSize As Size

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        Me.mCoordinate = New Coordinate(Me)
    End Sub

    ''' <summary>
    ''' Chains to New() so that mCoordinate exists before the application is stored.
    ''' </summary>
    Public Sub New(ByVal application As IApplication)
        Me.New()
        Me.mApplication = application
    End Sub
#End Region

    ''' <summary>Controls that act as the title bar: pressing on them drags the window.</summary>
    Protected Property FormBarControls As Control()
        Get
            Return Me.mFormBarControls
        End Get
        Set(value As Control())
            ' The old controls are unhooked before the new ones are hooked. Without this, a
            ' control present in both arrays would carry two sets of handlers and move the window
            ' twice for each mouse move.
            For Each c As Control In Me.mFormBarControls
                RemoveHandler c.MouseDown, AddressOf Me.frm_MouseDown
                RemoveHandler c.MouseMove, AddressOf Me.frm_MouseMove
                RemoveHandler c.MouseUp, AddressOf Me.frm_MouseUp
            Next
            ' Assigning Nothing stores an empty array, which unhooks every control and leaves no
            ' title bar.
            Me.mFormBarControls = If(value, New Control() {})
            For Each c As Control In Me.mFormBarControls
                AddHandler c.MouseDown, AddressOf Me.frm_MouseDown
                AddHandler c.MouseMove, AddressOf Me.frm_MouseMove
                AddHandler c.MouseUp, AddressOf Me.frm_MouseUp
            Next
        End Set
    End Property

    ''' <summary>Applies the dialog title look: the title colour and text.</summary>
    Protected Sub InitInterface()
        ' Copies Me.Text at the moment of the call, so call this after the form's Text is final;
        ' later Text changes do not reach lblTitle.
        Me.lblTitle.ForeColor = Me.clrFormTitle2
        Me.lblTitle.Text = Me.Text
    End Sub

    Protected Sub ClearOLVFilters(ByVal olv As ObjectListView)
        olv.ModelFilter = Nothing
    End Sub

    ''' <summary>
    ''' Draws a plain rectangle of one colour over the whole 100x30 bitmap, which the buttons use as
    ''' a flat background.
    ''' </summary>
    Private Shared Function CreateButtonImage(ByVal clr As Color) As Image
        Dim bmp As New Bitmap(100, 30)
        Using g As Graphics = Graphics.FromImage(bmp), br As New SolidBrush(clr)
            g.FillRectangle(br, 0, 0, bmp.Width, bmp.Height)
        End Using
        Return bmp
    End Function

#Region "Nested types"
    Public Enum enumWidthType
        Absolute
        Percent
    End Enum

    Public Enum enumHeightType
        Absolute
        Percent
    End Enum

    ''' <summary>
    ''' Places controls in their parent: an absolute size is clipped to the parent; a percent size
    ''' of 0 fills the rest of the parent. The layout is applied again when the form resizes.
    ''' </summary>
    Public Class Coordinate
        Private ReadOnly mForm As Form
        Private ReadOnly mItems As New Dictionary(Of Control, Object())

        Public Sub New(ByVal frm As Form)
            Me.mForm = frm
            ' On every resize, re-applies each stored layout, looping over a copy of the entries
            ' so the dictionary can change during the loop.
            AddHandler frm.Resize, Sub(s, e)
                                       For Each kv In Me.mItems.ToList()
                                           Me.Apply(kv.Key, kv.Value)
                                       Next
                                   End Sub
        End Sub

        Public Sub SetValue(ByVal ctl As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal wt As enumWidthType, ByVal ht As enumHeightType)
            ' Calling this again for the same control replaces its previous layout. The values are
            ' boxed into an Object array and unboxed when Apply reads them.
            Me.mItems(ctl) = New Object() {x, y, w, h, wt, ht}
            Me.Apply(ctl, Me.mItems(ctl))
        End Sub

        Private Sub Apply(ByVal ctl As Control, ByVal v As Object())
            ' A control that has no parent yet is measured against the form's client area.
            Dim szParent As Size = If(ctl.Parent Is Nothing, Me.mForm.ClientSize, ctl.Parent.ClientSize)
            Dim x As Integer = v(0), y As Integer = v(1)
            ' Width and height are measured from the control's position to the parent's edge. For
            ' example, with a parent 400 wide and x = 20, the rest is 380: Percent 50 gives 190
            ' and Absolute 500 is clipped to 380.
            ctl.Bounds = New Rectangle(x, y, Me.GetLength(v(2), v(4), szParent.Width - x), Me.GetLength(v(3), v(5), szParent.Height - y))
        End Sub

        ''' <summary>
        ''' The type arrives as an Integer. Absolute is 0 in both enumWidthType and enumHeightType,
        ''' so the single test below serves heights as well as widths.
        ''' </summary>
        Private Function GetLength(ByVal intValue As Integer, ByVal type As Integer, ByVal intRest As Integer) As Integer
            If type = enumWidthType.Absolute Then Return Math.Max(0, Math.Min(intValue, intRest))
            ' A percent of 0 or less fills the whole rest. A position beyond the parent's edge
            ' makes the rest negative, which Math.Max turns into 0.
            If intValue <= 0 Then Return Math.Max(0, intRest)
            Return Math.Max(0, intRest * intValue \ 100)
        End Function

        ''' <summary>
        ''' If obj sits inside container, the centre uses the container's client coordinates.
        ''' Otherwise it uses container.Bounds, which are in the container's parent's coordinates,
        ''' so obj must share that parent. For example, a 200x100 container at (10,10) and a 50x20
        ''' sibling place obj at (85,50).
        ''' </summary>
        Public Sub CenterObjectToContainer(ByVal obj As Control, ByVal container As Control)
            Dim rc As Rectangle = If(obj.Parent Is container, container.ClientRectangle, container.Bounds)
            obj.Location = New Point(rc.X + (rc.Width - obj.Width) \ 2, rc.Y + (rc.Height - obj.Height) \ 2)
        End Sub
    End Class

    Public Class SuperToolTip
        Inherits ToolTip

        ''' <summary>
        ''' Shows any object through its ToString text; passing Nothing removes the control's tip.
        ''' </summary>
        Public Sub SetSuperTip(ByVal ctl As Control, ByVal tip As Object)
            Me.SetToolTip(ctl, If(tip Is Nothing, Nothing, tip.ToString()))
        End Sub
    End Class
#End Region

End Class
