' Small window whose own close and minimize controls are wired in OnShown, after the base handling
' has run. The first closes the form and the second sets WindowState to Minimized.
Imports quameVik
Imports quameVik.Android
Imports quameVik.Resources
Imports quameVik.Extension
Imports quameVik.Components

Public Class frmBusinessUSBWebEx
    Inherits AirClient.frmPngBase

    Public Sub New(ByVal device As AirDevice)
        MyBase.New(device)

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
 
        AddHandler Me.btnClose.Button.Click, AddressOf btnClose_Click
        AddHandler Me.btnMini.Button.Click, AddressOf btnMini_Click

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnMini_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
