Imports System.Runtime.InteropServices

''' <summary>
''' The remote-control window of one device. frmActionMenu keeps one per device ID; frmAnnotation
''' copies its screen for screenshots.
''' </summary>
Public Class frmVNC
    Inherits Form

    Private ReadOnly mDevice As quameVik.Android.AirDevice

    Public Sub New(ByVal device As quameVik.Android.AirDevice)
        Me.mDevice = device
        Me.Text = device.Name
    End Sub

    <DllImport("user32.dll")>
    Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' The device's server time; the service keeps UTC.
    ''' </summary>
    Public ReadOnly Property NowServerTime As DateTime
        Get
            Return DateTime.UtcNow
        End Get
    End Property

    ''' <summary>
    ''' Device context of the window's screen image, the source frmAnnotation copies from.
    ''' </summary>
    Public Function GetScreenImageDC() As IntPtr
        Return GetDC(Me.Handle)
    End Function

End Class
