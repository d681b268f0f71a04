''' <summary>
''' Borderless base of the program's skinned windows. Derived forms override InitControls and
''' SetInterface; they run once, from InitCustomComponents in the constructor or else when the form
''' loads. BeforeFormClose(ByRef cancel) runs when the form is closing.
''' </summary>
Public Class frmPngBase
    Inherits Form

    Public Event DeviceConnected As EventHandler(Of AirEventArgs)

    ''' <summary>
    ''' Stays Nothing when the form is made with the parameterless or socket constructor; Device
    ''' then falls back to AirMore.CurDevice.
    ''' </summary>
    Private mDevice As AirDevice
    Protected mSocket As AirSocket
    ''' <summary>
    ''' Starts True, and only the socket constructor can set it to False.
    ''' </summary>
    Private mblnCanSendClickData As Boolean = True
    ''' <summary>
    ''' Guards InitCustomComponents so that InitControls and SetInterface run once, whether the
    ''' constructor or OnLoad calls first.
    ''' </summary>
    Private mblnInited As Boolean
    Private mlblTitle As TitleLabel
    ''' <summary>
    ''' Holds the cursor's offset from the window's top-left corner, taken at mouse down. For
    ''' example, a window at (100,50) clicked with the cursor at (130,60) stores (30,10).
    ''' </summary>
    Private mptDrag As Point
    Private mblnDragging As Boolean

    Protected btnRestore As New SwitchButton()
    Protected mResourceUtil As New ResourceUtil()
    Protected mskin As New SkinImages()
    Protected mKeyCtl As New KeyFormController()
    Protected mEventHelper As New EventHelper()

#Region "Constructor"
    Public Sub New()
        ' The window has no border or system title bar, so the three mouse handlers wired below
        ' are what let the user drag it.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.btnRestore.Visible = False
        Me.Controls.Add(Me.btnRestore)
        AddHandler Me.MouseDown, AddressOf Me.frm_MouseDown
        AddHandler Me.MouseMove, AddressOf Me.frm_MouseMove
        AddHandler Me.MouseUp, AddressOf Me.frm_MouseUp
    End Sub

    Public Sub New(ByVal device As AirDevice)
        ' Chaining to the parameterless constructor gives every overload the same style, hidden
        ' restore button and drag handlers.
        Me.New()
        Me.mDevice = device
    End Sub

    Public Sub New(ByVal socket As AirSocket, ByVal blnCanSendClickData As Boolean)
        Me.New()
        Me.mSocket = socket
        Me.mblnCanSendClickData = blnCanSendClickData
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The device the form was made for; a form made without one works on the current device.
    ''' </summary>
    Public ReadOnly Property Device As AirDevice
        Get
            ' CurDevice is read on every call, so a form without its own device follows whichever
            ' device is current at that moment.
            Return If(Me.mDevice, AirMore.CurDevice)
        End Get
    End Property

    Public ReadOnly Property Language As LanguageInterface
        Get
            Return LanguageInterface.Instance
        End Get
    End Property

    Public Property MinSize As Size
        Get
            Return Me.MinimumSize
        End Get
        Set(value As Size)
            Me.MinimumSize = value
        End Set
    End Property

    ''' <summary>Title label, created on first use so forms with their own title get none.</summary>
    Protected ReadOnly Property lblTitle As TitleLabel
        Get
            If Me.mlblTitle Is Nothing Then
                ' The label is placed at (8,6) and brought to the front, so it sits above the
                ' top-left of the drawn background.
                Me.mlblTitle = New TitleLabel() With {.Location = New Point(8, 6)}
                Me.Controls.Add(Me.mlblTitle)
                Me.mlblTitle.BringToFront()
            End If
            Return Me.mlblTitle
        End Get
    End Property

    Protected ReadOnly Property IMGClose As Image
        Get
            Return Me.mskin.btnClose_Image
        End Get
    End Property
#End Region

#Region "Life cycle"
    Protected Sub InitCustomComponents()
        ' The flag is set before the overrides run, so a nested call from InitControls or
        ' SetInterface returns at once instead of recursing.
        If Me.mblnInited Then Return
        Me.mblnInited = True
        Me.InitControls()
        Me.SetInterface()
    End Sub

    Protected Overridable Sub InitControls()
    End Sub

    Protected Overridable Sub SetInterface()
    End Sub

    Protected Overridable Sub BeforeFormShow()
    End Sub

    Protected Overridable Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
    End Sub

    Protected Overridable Sub OnTitleBarDoubleClick()
        ' Only forms that keep MaximizeBox toggle between maximized and normal on a title-bar
        ' double-click.
        If Not Me.MaximizeBox Then Return
        Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' A transparent window has no skin image here, so it is shown white.
        If Me.BackColor = Color.Transparent Then Me.BackColor = Color.White
        ' Both hooks run before MyBase.OnLoad raises the Load event, so Load handlers see controls
        ' that are already initialised.
        Me.BeforeFormShow()
        Me.InitCustomComponents()
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        Dim blnCancel As Boolean = e.Cancel
        ' The override sees the current Cancel value and may set or clear it. The result is
        ' written back before the base raises FormClosing, so FormClosing handlers see that
        ' decision.
        Me.BeforeFormClose(blnCancel)
        e.Cancel = blnCancel
        MyBase.OnFormClosing(e)
    End Sub

    Protected Overrides Sub OnDoubleClick(e As EventArgs)
        MyBase.OnDoubleClick(e)
        ' A double-click counts as a title-bar double-click only within the top 32 pixels of the
        ' client area.
        If Me.PointToClient(Control.MousePosition).Y < 32 Then Me.OnTitleBarDoubleClick()
    End Sub

    ''' <summary>Returns True when the window must stay open; the base lets it close.</summary>
    Protected Overridable Function PreExitApp() As Boolean
        Return False
    End Function

    Public Sub ExitMe()
        ' Close passes through OnFormClosing, so BeforeFormClose can still cancel the close.
        Me.Close()
    End Sub
#End Region

#Region "Helpers"
    Protected Sub frm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Dragging starts only with the left button on a window in Normal state, so a maximized or
        ' minimized window is never moved.
        Me.mblnDragging = e.Button = MouseButtons.Left AndAlso Me.WindowState = FormWindowState.Normal
        Me.mptDrag = Control.MousePosition - New Size(Me.Location)
    End Sub

    Protected Sub frm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Subtracting the stored offset keeps the grabbed point under the cursor. With offset
        ' (30,10) and the cursor at (230,160), the window moves to (200,150).
        If Me.mblnDragging AndAlso e.Button = MouseButtons.Left Then Me.Location = Control.MousePosition - New Size(Me.mptDrag)
    End Sub

    Protected Sub frm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Me.mblnDragging = False
    End Sub

    Protected Sub CurrentDefWndproc(ByRef m As Message)
        ' Hands the message to the default window procedure, bypassing any WndProc overrides.
        Me.DefWndProc(m)
    End Sub

    Protected Sub ChangeCursor(ByVal cur As Cursor)
        Me.Cursor = cur
    End Sub

    Protected Sub SetWindowsForeground()
        ' A minimized window is restored first, because activating it alone would leave it
        ' minimized.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.BringToFront()
    End Sub

    Protected Sub Log(ByVal strMsg As String)
        ' Writes one tab-separated line (timestamp, form Name, message) to the Trace listeners.
        Trace.WriteLine(String.Format("{0:yyyy-MM-dd HH:mm:ss}	{1}	{2}", DateTime.Now, Me.Name, strMsg))
    End Sub

    ''' <summary>True when the text starts like a phone number (digit or +) but holds letters.</summary>
    Protected Function PhoneNumberHavingLetter(ByVal strText As String) As Boolean
        If String.IsNullOrEmpty(strText) Then Return False
        ' "+1abc" gives True. "abc1" gives False because it does not start with a digit or +.
        ' "123" gives False because it holds no letters. Null or empty text gives False.
        Return (Char.IsDigit(strText(0)) OrElse strText(0) = "+"c) AndAlso strText.Any(Function(ch) Char.IsLetter(ch))
    End Function

    Protected Sub ShowKeyForm(ByVal para As IMKeyFormPara)
        Me.mKeyCtl.Show(para)
    End Sub

    Protected Shared Function GetStringPixsByWidth(ByVal fnt As Font, ByVal strText As String, ByVal intWidth As Integer) As Size
        ' Width is fixed and height is 0, so the returned height grows with the number of wrapped
        ' lines.
        Return TextRenderer.MeasureText(strText, fnt, New Size(intWidth, 0), TextFormatFlags.WordBreak)
    End Function

    Friend Shared Function DrawGlyph(ByVal strKind As String, ByVal intSize As Integer) As Image
        Dim bmp As New Bitmap(intSize, intSize)
        ' The pen width is a tenth of the size, but at least 1. A 16-pixel glyph gets a 1-pixel
        ' pen and a margin m of 4.
        Using g As Graphics = Graphics.FromImage(bmp), pen As New Pen(Color.DimGray, Math.Max(1, intSize \ 10))
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim m As Integer = intSize \ 4
            Select Case strKind
                Case "close"
                    ' For size 16, the two diagonals run from (4,4) to (12,12) and from (12,4) to
                    ' (4,12), forming an X.
                    g.DrawLine(pen, m, m, intSize - m, intSize - m)
                    g.DrawLine(pen, intSize - m, m, m, intSize - m)
                Case Else
                    ' Any kind other than "close", such as "logo", becomes a circle inset by m,
                    ' which is 8x8 at size 16.
                    g.DrawEllipse(pen, m, m, intSize - 2 * m, intSize - 2 * m)
            End Select
        End Using
        ' The caller owns the returned bitmap.
        Return bmp
    End Function
#End Region

#Region "Nested types"
    Public Class TitleLabel
        Inherits Label

        Public ReadOnly Property Pic As New PictureBox() With {.Size = New Size(16, 16), .SizeMode = PictureBoxSizeMode.Zoom, .Dock = DockStyle.Left}

        Public Sub New()
            Me.AutoSize = True
            Me.BackColor = Color.Transparent
            ' The 18-pixel left padding keeps the text clear of the 16-pixel icon docked at the
            ' left.
            Me.Padding = New Padding(18, 0, 0, 0)
            Me.Controls.Add(Me.Pic)
        End Sub
    End Class

    Public Class SwitchButton
        Inherits Button

        Public Property Switch As Boolean
    End Class

    ''' <summary>Notices shown over a form; Remove dismisses the latest one (the Yes and No handlers call it).</summary>
    Public Class KeyFormController
        Public Event Yes As EventHandler
        Public Event No As EventHandler
        ''' <summary>
        ''' Holds the panels in the order they were shown; Remove always disposes the most recent
        ''' one.
        ''' </summary>
        Private ReadOnly mPanels As New List(Of Panel)

        Public ReadOnly Property Count As Integer
            Get
                Return Me.mPanels.Count
            End Get
        End Property

        Public Sub Show(ByVal para As IMKeyFormPara)
            Dim pnl As New Panel() With {.BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.White, .Size = New Size(240, 90)}
            pnl.Controls.Add(New Label() With {.Text = para.Msg, .Location = New Point(8, 8), .Size = New Size(222, 44)})
            ' A null button list gives a single "OK" button.
            Dim lstText As List(Of String) = If(para.BtnList, New List(Of String) From {"OK"})
            For i As Integer = 0 To lstText.Count - 1
                ' Buttons run right to left, 78 pixels apart: index 0 at x=160, 1 at 82, 2 at 4. A
                ' fourth button would start at a negative x in the 240-wide panel.
                Dim btn As New Button() With {.Text = lstText(i), .Size = New Size(70, 26), .Location = New Point(160 - i * 78, 56), .Tag = i}
                AddHandler btn.Click, Sub(s, e)
                                          ' The first button, with Tag 0, raises Yes, and any
                                          ' other button raises No. Handlers receive the
                                          ' controller, not the button, as sender.
                                          If CInt(DirectCast(s, Control).Tag) = 0 Then RaiseEvent Yes(Me, e) Else RaiseEvent No(Me, e)
                                      End Sub
                pnl.Controls.Add(btn)
            Next
            If para.Parent IsNot Nothing Then
                ' Centres the panel in the parent's client area. For example, a 400x300 parent
                ' places it at (80,105). Without a parent, the panel is still listed but never
                ' shown.
                pnl.Location = New Point((para.Parent.ClientSize.Width - pnl.Width) \ 2, (para.Parent.ClientSize.Height - pnl.Height) \ 2)
                para.Parent.Controls.Add(pnl)
                pnl.BringToFront()
            End If
            Me.mPanels.Add(pnl)
        End Sub

        Public Sub Remove()
            If Me.mPanels.Count = 0 Then Return
            Dim pnl As Panel = Me.mPanels(Me.mPanels.Count - 1)
            Me.mPanels.Remove(pnl)
            pnl.Dispose()
        End Sub
    End Class

    Public Class ResourceUtil
        Public Sub SetButtonSkinResource(ByVal btn As Control, ByVal img As Image)
            ' A ButtonBase gets the image as its foreground Image; any other control gets it as
            ' its BackgroundImage.
            If TypeOf btn Is ButtonBase Then DirectCast(btn, ButtonBase).Image = img Else btn.BackgroundImage = img
        End Sub

        Public Sub SetPictureBoxSkinResource(ByVal pic As PictureBox, ByVal img As Image)
            pic.Image = img
        End Sub

        Public Sub SetTextBoxColor(ByVal txt As Control)
            ' A disabled text box takes the system control colour, and an enabled one is white.
            txt.BackColor = If(txt.Enabled, Color.White, SystemColors.Control)
        End Sub
    End Class

    Public Class SkinImages
        ''' <summary>
        ''' Each SkinImages instance draws its own bitmaps, so every form holds separate glyph
        ''' images.
        ''' </summary>
        Public ReadOnly Property btnClose_Image As Image = DrawGlyph("close", 16)
        Public ReadOnly Property main_Logo2_Image As Image = DrawGlyph("logo", 16)
    End Class

    Public Class EventHelper
        Public Property IsAirDroidBusiness As Boolean
    End Class
#End Region

End Class
