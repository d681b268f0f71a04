' Declares a nearby-transfer home form on the shared GUI base, with fields for a guide triangle
' and a transfer list. Its constructor only builds the designer controls, and its handlers do
' nothing.
Imports quameVik.Android
Imports quameVik.Core
Imports quameVik.CoreSocket
Imports quameVik.Components
Imports quameVik.CoreModule.MobileConsoleApi.Sockets

Public Class frmNearbyTransferListHome
    Inherits tbBaseGuiForm

    Private _triangle As frmNearbyNoDeviceGuideTriangle
    Private _devices As frmNearbyTransferList

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub LaunchBrowser(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub frmNearbyTransferListHome_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    End Sub

    Private Sub frmNearbyTransferListHome_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
End Class
