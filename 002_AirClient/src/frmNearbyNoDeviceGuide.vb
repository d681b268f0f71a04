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
    Private Sub LaunchBrowser(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim url As String = ""
            Process.Start(url)
        Catch
        End Try

    End Sub

    Protected Overrides Sub SetInterface()
        Me.lblMain.Text = LanguageInterface.Instance.GetString("linkToGetHelpUs")
        ' Mono's LinkLabel draws its text only when it is aligned top-left.
        Me.lblMain.TextAlign = ContentAlignment.TopLeft
    End Sub

    Private Sub frmNearbyNoDeviceGuide_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me._triangle = New frmNearbyNoDeviceGuideTriangle(False)
        Me._triangle.Show(Me)
    End Sub

    Private Sub frmNearbyNoDeviceGuide_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Me._triangle IsNot Nothing Then Me._triangle.Close()
    End Sub

    Private Sub frmNearbyNoDeviceGuide_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

End Class
