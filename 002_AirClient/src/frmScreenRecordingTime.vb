' Provides a transparent form that fulfils the IAirMirrorTip contract, with user32 declarations
' for reading and changing window styles and layered-window transparency. In the code here, none
' of its methods or property setters does any work. Every getter returns a fixed value, whatever
' was set before, so callers can't use this form to store or query tip state. The OnClosing
' override shows no closing behaviour of its own.
Option Strict On
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports quameVik.Components
Imports quameVik.Android

Public Class frmScreenRecordingTime
    Inherits TransparencyForm
    Implements IAirMirrorTip

    Private m_imgStop As Image
    Private m_imgStopDown As Image
    Private m_imgStopMove As Image
    Private m_imgStopUp As Image
    Private m_imgClock As Image
    Private m_gfxTip As Graphics

    Private m_tipMouseState As MouseStates
    Private m_rectStop As Rectangle
    Private m_mirrorHook As AirMouseHook
    Private m_rectTip As Rectangle
    Private m_strText As String

    Public Event OnTipClicked As EventHandler Implements IAirMirrorTip.OnTipClicked
    Public Property MsgState As PromptMessageState Implements IAirMirrorTip.MsgState

    ''' <summary>
    ''' Writes a new 32-bit value into the window data at nIndex and returns the value that was
    ''' there before.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SetWindowLong")> _
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' Reads the 32-bit window data at nIndex, such as the style or extended style, without
    ''' changing it.
    ''' </summary>
    <DllImport("user32", EntryPoint:="GetWindowLong")> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As UInteger
    End Function

    ''' <summary>
    ''' In user32, bAlpha is an opacity from 0 (clear) to 255 (opaque), and dwFlags chooses whether
    ''' the colour key, the alpha, or both apply; a zero return means failure.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SetLayeredWindowAttributes")> _
    Private Shared Function SetLayeredWindowAttributes(ByVal hWnd As IntPtr, ByVal crKey As Integer, ByVal bAlpha As Integer, ByVal dwFlags As Integer) As Integer
    End Function

    Public Sub SetPenetrate()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub DrawWindow()
    End Sub

    ''' <summary>
    ''' Does not call the base, so no Closing event is raised.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub InitImages()
    End Sub

    Private Sub DrawTipImage(ByVal image As System.Drawing.Image)
    End Sub

    Private Sub TipPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub TipLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Property TipLocation As System.Drawing.Point Implements IAirMirrorTip.TipLocation
        Get
            ' For the Point structure, Nothing is its default value, so callers always get (0, 0).
            Return Nothing
        End Get
        Set(value As System.Drawing.Point)
        End Set
    End Property

    Public Property TipDock As System.Windows.Forms.DockStyle Implements IAirMirrorTip.TipDock
        Get
            ' Nothing converts to the enum's zero value, DockStyle.None, so a dock set through the
            ' setter is never reported back.
            Return Nothing
        End Get
        Set(value As System.Windows.Forms.DockStyle)
        End Set
    End Property

    Public Sub SetText(strText As String) Implements IAirMirrorTip.SetText

    End Sub

    Public ReadOnly Property IsTipDisposed As Boolean Implements IAirMirrorTip.IsTipDisposed
        Get
            ' Always reports the tip as disposed, even while the form is open.
            Return True
        End Get

    End Property

    Public ReadOnly Property TipText As String Implements IAirMirrorTip.TipText
        Get
            Return Nothing
        End Get
    End Property

    Public Sub CloseTip() Implements IAirMirrorTip.CloseTip

    End Sub

    Public Sub BringTipToFront() Implements IAirMirrorTip.BringTipToFront

    End Sub

    Public Property TipSize As System.Drawing.Size Implements IAirMirrorTip.TipSize
        Get
            ' Returns Size.Empty, a width and height of 0, whatever size was set.
            Return Nothing
        End Get
        Set(value As System.Drawing.Size)
        End Set
    End Property

    Public Property TipWidth As Integer Implements IAirMirrorTip.TipWidth
        Get
            Return 0
        End Get
        Set(value As Integer)
        End Set
    End Property

    Public Property TipHeight As Integer Implements IAirMirrorTip.TipHeight
        Get
            Return 0
        End Get
        Set(value As Integer)
        End Set
    End Property

    Public Property TipCursor As System.Windows.Forms.Cursor Implements IAirMirrorTip.TipCursor
        Get
            ' Returns a null reference, so callers must check it before they use the cursor.
            Return Nothing
        End Get
        Set(value As System.Windows.Forms.Cursor)
        End Set
    End Property

    Public Property TipVisible As Boolean Implements IAirMirrorTip.TipVisible
        Get
            ' Always True, and the setter discards its value, so hiding the tip through this
            ' property has no effect on what it reports.
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Sub RefreshTip() Implements IAirMirrorTip.RefreshTip

    End Sub
End Class
