' Shows a "connecting" panel for a USB device, with a localized title and hint (app name
' substituted) and static computer, phone and line images. Its only button is captioned from the
' Cancel key but raises RetryConnect, leaving the response entirely to subscribers. The device
' given to the constructor is only kept in Device.
Imports quameVik.Components
Imports quameVik.CoreFoundation
Public Class frmUSBConnecting
    Public Event RetryConnect As EventHandler

    Public Sub New(ByVal dev As quameVik.Android.UsbDevice)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Device = dev
        InitStyle()
    End Sub
    Private Sub InitStyle()
        Me.lblTitle.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnect.Connecting").Replace("%app_name%", APP_NAME)
        Me.lblHint.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnect.ConnectingOnPhone").Replace("%app_name%", APP_NAME)
        Me.btnRetryConnect.Text = LanguageItem.GetLangString("AirDroid.Files.USBConnect.Cancel")
        Me.pbComputer.Image = ResourcesText.device_computer_disconnect
        Me.pcPhone.Image = ResourcesText.device_phone
        Me.PictureBox1.Image = ResourcesText.device_line
    End Sub

    Private Sub btnRetryConnect_Click(sender As Object, e As EventArgs) Handles btnRetryConnect.Click
        RaiseEvent RetryConnect(Me, New EventArgs())
    End Sub
    Property Device As quameVik.Android.UsbDevice
End Class
