' Hosts a device mirror view as a Windows form that satisfies IAirMirrorHost, so a tab control or
' application can drive it through that interface. The constructor keeps the tab control and
' application references. The interface properties return fixed values and ignore assignments. The
' interface methods and most handlers have empty bodies. The close button is the only path here
' that changes state, by closing the form.
Imports System.Drawing.Drawing2D
Imports quameVik.Components
Public Class frmInlineVNC
    Implements IAirMirrorHost
    Private app As IApplication
    Private tabControl As frmAirTabControl

    Private RecordTimeRightPos As Integer
    Private IsDrag As Boolean
    Private DragPos As Point

    Private _isKeepAlive As Boolean
    ''' <summary>
    ''' InitializeComponent must run first so designer controls such as btnClose exist before
    ''' anything touches them.
    ''' </summary>
    Public Sub New(ByVal dev As quameVik.Android.AirDevice, ByVal tab As frmAirTabControl, ByVal app As IApplication)

        InitializeComponent()
        Me.tabControl = tab
        Me.app = app

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
    End Sub


    ''' <summary>
    ''' Always returns True, so any caller that asks whether closing may proceed is told yes.
    ''' </summary>
    Public Function CloseingAirMirror() As Boolean
        Return True
    End Function


    Public Sub InitVNCForm()

    End Sub

    Private Sub InitCoralMirrorForm()

    End Sub


    Public Sub SetTitleIcon(ByVal isVisible As Boolean)

    End Sub

    Private Sub ConnectErrorHandler(ByVal sender As Object, ByVal e As quameVik.Android.AirEventArgs(Of ConnectVncErrorType))

    End Sub

    Private Sub OnError(ByVal errorType As ConnectVncErrorType)

    End Sub

    Private Sub pnlMainShow(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub pnlMainHide(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub frmInlineVNC_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

    End Sub

    Private Sub Tb_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub m_OnParentLocationChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FormHide()
    End Sub

    ''' <summary>
    ''' The text passed in is ignored; calling it has no visible effect.
    ''' </summary>
    Public Sub RefreshButtonText(ByVal strText As String) Implements IAirMirrorHost.RefreshButtonText

    End Sub


    Public Event Remove As EventHandler

    Public Event OnClose As EventHandler

    ''' <summary>追加 [2015/01/20]</summary>
    Public Event OnConnectStatusChanged As EventHandler(Of quameVik.Android.AirEventArgs)

    Public Event OnParentLocationChanged As EventHandler Implements IAirMirrorHost.OnParentLocationChanged


    ''' <summary>
    ''' Nothing converts to an empty Point (0, 0), so reads always give the origin and the setter
    ''' drops the value.
    ''' </summary>
    Public Property ParentLocation As System.Drawing.Point Implements IAirMirrorHost.ParentLocation
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Point)
        End Set
    End Property

    ''' <summary>
    ''' Close raises the form's closing events and then disposes the form when it is shown
    ''' modelessly.
    ''' </summary>
    Public Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Because it is Private, callers can reach it only through an IAirMirrorHost reference.
    ''' </summary>
    Private Sub OnCloseMe() Implements IAirMirrorHost.OnCloseMe
    End Sub

    Private Sub EventAirMirrorConnectOK(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnClose_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EventAirMirroConnectStatusChanged(ByVal sender As Object, ByVal e As quameVik.Android.AirEventArgs)

    End Sub


    ''' <summary>
    ''' Reads return a null string whatever was assigned, so callers must handle Nothing.
    ''' </summary>
    Public Property RecordTime As String Implements IAirMirrorHost.RecordTime
        Get
            Return Nothing
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    ''' <summary>
    ''' Reads always return True, even right after False is assigned.
    ''' </summary>
    Public Property RecordTimeVisible As Boolean Implements IAirMirrorHost.RecordTimeVisible
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Property VoIPTime As String Implements IAirMirrorHost.VoIPTime
        Get
            Return Nothing
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    Public Property VoIPTimeVisible As Boolean Implements IAirMirrorHost.VoIPTimeVisible
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    '是否可移动主窗口
    Private Sub IsCanMoveBox(ByVal blnCanMove As Boolean)

    End Sub

    Private Sub RefreshLayout()

    End Sub

    '窗口移动
    Private Sub frmInlineVNC_LocationChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


End Class
