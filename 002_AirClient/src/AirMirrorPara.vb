' Three data holders with public fields and no logic: gesture event arguments, per-view mouse and
' rotation state, and refresh event arguments.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.Management
Imports System.net.NetworkInformation
Imports System.Web
Public Class RemoteSupportGestureEventArgs
    Inherits EventArgs
    Public StartLocation As Point
    Public EndLocation As Point
    Public GestureType As Integer
    Public Duration As Long
    Public IsAddon As Boolean

    ''' <summary>
    ''' With no arguments, every field keeps its default: both points at (0,0), GestureType and
    ''' Duration zero, and IsAddon False.
    ''' </summary>
    Sub New()
    End Sub
    ''' <summary>
    ''' The isaddon parameter is optional, so a four-argument call leaves IsAddon False.
    ''' </summary>
    Sub New(startLocation As Point, endLocation As Point, intGestureType As Integer, lngDuration As Long, Optional isaddon As Boolean = False)
        Me.StartLocation = startLocation
        Me.EndLocation = endLocation
        Me.GestureType = intGestureType
        Me.Duration = lngDuration
        Me.IsAddon = isaddon
    End Sub


End Class
Public Class AirMirrorPara
    Public View As Control
    Public SizeImage As Size
    Public IsMouseDown As Boolean
    Public MouseDownLocation As Point
    Public MouseMoveLocation As Point
    Public MouseButton As MouseButtons
    Public MouseDownTime As Date
    Public Rotate As RotateFlipType
End Class

Public Class RefreshUIArgs
    Inherits EventArgs
    Public NeedRefresh As Boolean
    Public Type As RefreshUIType
    Public Rotate As RotateFlipType
End Class
