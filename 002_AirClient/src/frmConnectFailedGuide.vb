' Shows a guide after a failed connection, with help text chosen by module type and a Retry button
' that raises OnRetry for the owner to act on. The constructor stores the application and module
' type, and SetInterface later reads both to fill in the localized texts. When a link in the help
' text is clicked, its address is opened through the shell.
Imports quameVik.Components

Public Class frmConnectFailedGuide

    Private _moduleType As ModuleType

    Public Event OnRetry As EventHandler

    Private _canRetry As Boolean

    ''' <summary>
    ''' Reading gives what was set, False at first. Setting also shows or hides btnRetry, which
    ''' starts hidden.
    ''' </summary>
    Public Property CanRetry As Boolean
        Get
            Return _canRetry
        End Get
        Set(value As Boolean)
            _canRetry = value
            btnRetry.Visible = value
        End Set
    End Property

    Public Sub New(application As IApplication, moduleType As ModuleType)
        InitializeComponent()

        ' With no application, App keeps whatever value it already had.
        If application IsNot Nothing Then
            Me.App = application
        End If

        _moduleType = moduleType
    End Sub
    Protected Overrides Sub InitControls()
        Call InitInterface()
    End Sub

    Protected Overrides Sub SetInterface()
        With App.Utilities.UI
            btnRetry.Text = .GetString("Retry")
            ' Any other module type leaves lblHowAuthContent with its designer text, which is
            ' still scanned for links below.
            If _moduleType = ModuleType.Message Then
                lblHowAuthContent.Text = .GetString("airdroid_health_failed_how_to_turn_on_sms_to_push")
            ElseIf _moduleType = ModuleType.NewMessage Then
                lblHowAuthContent.Text = .GetString("airdroid_health_failed_how_to_turn_on_push")
            ElseIf _moduleType = ModuleType.PrivacyNewMessage Then
                lblHowAuthContent.Text = .GetString("airdroid_health_failed_how_to_turn_on_privacy")
            End If
        End With
        ' The quoted part of the text is the link and the address it opens.
        StringHelper.LinkLabelAddLinks(lblHowAuthContent, lblHowAuthContent.Text)
    End Sub

    Private Sub VisitURL(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lblHowAuthContent.LinkClicked
        e.Link.Visited = True
        ' LinkData holds the address attached when the links were added, and Process.Start passes
        ' it to the shell to open.
        Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub frmConnectFailedGuide_Disposed()
    End Sub

    ''' <summary>
    ''' The form does not retry by itself; whatever subscribes to OnRetry decides what happens.
    ''' </summary>
    Private Sub btnRetry_Click(sender As Object, e As EventArgs) Handles btnRetry.Click
        RaiseEvent OnRetry(Me, EventArgs.Empty)
    End Sub

End Class
