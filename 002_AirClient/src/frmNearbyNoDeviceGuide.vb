Imports quameVik.Components

Public Class frmNearbyNoDeviceGuide
    Inherits tbBaseGuiForm

    Private _triangle As frmNearbyNoDeviceGuideTriangle

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Any exception from Process.Start is swallowed, so a failed launch leaves the form open and
    ''' shows no message.
    ''' </summary>
    Private Sub LaunchBrowser(ByVal c As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim url As String = ""
            Process.Start(url)
        Catch
        End Try

    End Sub

    Private Sub frmNearbyNoDeviceGuide_Disposed(c As Object, e As EventArgs) Handles Me.Disposed
    End Sub

    Private Sub frmNearbyNoDeviceGuide_Resize(ByVal c As Object, ByVal e As System.EventArgs)
    End Sub

End Class
