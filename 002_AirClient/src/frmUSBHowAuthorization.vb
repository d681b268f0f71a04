' Shows a help window for USB authorization. The constructor sets the icon and removes the
' maximize and minimize boxes. It sizes the window to 480 by 300 and makes that its minimum size.
' It also loads the authorization guide image into img.
Imports System.Environment
Imports quameVik.Components
Imports quameVik.CoreFoundation
Public Class frmUSBHowAuthorization
    Private img As Image
    Public Sub New()
        InitializeComponent()
        Me.Icon = ResourcesText.quamevik_logo
        ' Maximize and minimize boxes are turned off, so only the size below applies.
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Width = 480
        Me.Height = 300
        Me.MinimumSize = New System.Drawing.Size(Me.Width, Me.Height)
        img = ResourcesText.usb_authorize_guide
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

    Private Sub Listen()

    End Sub
    Private Sub pbSetting_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Listen()

    End Sub

End Class
