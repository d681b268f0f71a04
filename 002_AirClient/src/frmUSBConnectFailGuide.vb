' Shows a guide panel after a USB connection to an Android device fails, with localized hint
' texts, a clickable guide image, two link labels and a retry button. It does not connect anything
' itself. Each user action becomes one of three events (OpenUSBDebug, FeedBack, RetryConnect) for
' the hosting code to handle, and the two link clicks also report an operation log entry. The
' device passed to the constructor is only stored in Device.
Imports System.Environment
Imports quameVik.Components
Imports quameVik.CoreFoundation
Public Class frmUSBConnectFailGuide
    ''' <summary>
    ''' 打开手机“开发者选项”事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event OpenUSBDebug As EventHandler

    ''' <summary>
    ''' 打开“反馈”意见（跳转到网页）事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event FeedBack As EventHandler

    ''' <summary>
    ''' 重试连接USB事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event RetryConnect As EventHandler

    ''' <summary>
    ''' Holds the most recently opened authorization window, replaced by a fresh one on every image
    ''' click.
    ''' </summary>
    Private HowAuthorizeForm As frmUSBHowAuthorization

    Public Sub New(ByVal dev As quameVik.Android.UsbDevice)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Device = dev
        ' InitStyle must run after InitializeComponent because it writes to the designer-created
        ' labels, button and picture box.
        InitStyle()
    End Sub

    Private Sub InitStyle()
        ' Each text is fetched by language key, and every %app_name% placeholder in it is replaced
        ' with APP_NAME.
        Me.lblTitle.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectFailureHint1").Replace("%app_name%", APP_NAME)

        ' The key suffixes do not follow label numbering: lblConnectFailureHint1 shows
        ' ConnectFailureHint2, and lblConnectFailureHint2 shows ConnectFailureAdd1.
        Me.lblConnectFailureHint1.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectFailureHint2").Replace("%app_name%", APP_NAME)
        Me.lblConnectFailureHint2.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectFailureAdd1").Replace("%app_name%", APP_NAME)

        Me.lblConnectFailureHint3.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectFailureHint3").Replace("%app_name%", APP_NAME)
        Me.lblConnectFailureHint4.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectFailureHint4").Replace("%app_name%", APP_NAME)

        Me.lblConnectFailureHint5.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConncetFailureHint5").Replace("%app_name%", APP_NAME)

        Me.btnRetryConnect.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.ConnectButton").Replace("%app_name%", APP_NAME)

        ' Only Hint3 and Hint4 get the hand cursor, as they are the two link labels whose clicks
        ' raise events.
        Me.lblConnectFailureHint3.Cursor = Cursors.Hand
        Me.lblConnectFailureHint4.Cursor = Cursors.Hand

        Me.pbHint.Image = ResourcesText.usb_error_guide
    End Sub

    Private Sub pbHint_Resize(sender As Object, e As EventArgs) Handles pbHint.Resize
        ' Keeps the image horizontally centred, shifted 4 pixels right; for example, form width
        ' 500 and image width 300 give Left = 100 + 4 = 104.
        Me.pbHint.Left = (Me.Width - Me.pbHint.Width) / 2 + 4
    End Sub

    Private Sub pbHint_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbHint.MouseClick
        ' A new window is created and shown modelessly on every click, so repeated clicks can open
        ' several windows.
        Me.HowAuthorizeForm = New frmUSBHowAuthorization()
        Me.HowAuthorizeForm.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnectFailGuide.HowToAuthorize").Replace("%app_name%", APP_NAME)
        Me.HowAuthorizeForm.Show()
    End Sub
    Property Device As quameVik.Android.UsbDevice
    Private Sub lblConnectFailureHint3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblConnectFailureHint3.LinkClicked
        ' Subscribers run before the log entry is reported, since RaiseEvent calls handlers
        ' synchronously.
        RaiseEvent OpenUSBDebug(Me, New EventArgs())
        FeedBackController.ReportLog(This.OperationLog.Click_HowToOpenUSB)

    End Sub

    Private Sub lblConnectFailureHint4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblConnectFailureHint4.LinkClicked
        RaiseEvent FeedBack(Me, New EventArgs())
        FeedBackController.ReportLog(This.OperationLog.Click_FeedBack)
    End Sub

    Private Sub btnRetryConnect_Click(sender As Object, e As EventArgs) Handles btnRetryConnect.Click
        ' The button only raises the event, and any reconnect is up to subscribers.
        RaiseEvent RetryConnect(Me, New EventArgs())
    End Sub
End Class
