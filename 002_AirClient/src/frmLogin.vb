' Part of a login form class that keeps process-wide Boolean flags and a shared command string,
' shows tray balloon messages while ignoring errors, and declares event-bound buttons and a
' two-factor control.
Imports System.Management
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Drawing.Drawing2D
Imports quameVik.Android
Imports quameVik.Components
Imports quameVik.CoreModule
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Media
Imports quameVik.Device.Android

Partial Public Class frmLogin
    Inherits frmPngBase

    ''' <summary>
    ''' These are Shared, so every instance of the form sees one copy of each; all start False.
    ''' </summary>
    Public Shared IsAutoRun As Boolean = False
    Public Shared IsFromUpdate As Boolean = False
    Public Shared HasShownUpgradeLog As Boolean = False
    Public Shared IsChannelTest As Boolean = False
    Public Shared IsKnockout As Boolean = False
    Public Shared blnSendFileStart As Boolean = False

#Region "Common"

    Public Shared Property ExternalCommand As String

    ''' <summary>
    ''' 显示气泡消息
    ''' </summary>
    ''' <param name="strText"></param>
    Public Sub ShowBalloonTip(ByVal strText As String)
        ' Any exception from the tray icon is swallowed, so callers never see a failure.
        Try

            Me.niTray.BalloonTipText = strText
            ' Zero is passed as the timeout, leaving how long the tip stays to the system.
            Me.niTray.ShowBalloonTip(0)
        Catch

        End Try
    End Sub

#End Region

#Region "Community Menu"

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these buttons' events.
    ''' </summary>
    Private WithEvents btnTwitter As tbButton
    Private WithEvents btnCommunity As tbButton

#End Region

#Region "Two Factor Authentication"

    Private WithEvents ucTwoFactor As ucTwoFactorAuthentication

#End Region

End Class
