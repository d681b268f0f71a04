''' <summary>
''' Asks the user to turn on USB debugging on the plugged-in Android device; OK closes.
''' </summary>
Public Class frmEnableAndroidUsbDebug
    Inherits Form

    Friend lblMessage As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private btnOK As New Button() With {.Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
    Private mDev As UsbDevice

    Public Sub New(ByVal airDevice As AirDevice)
        Me.Text = LanguageInterface.Instance.T("Turn on USB debugging")
        Me.btnOK.Text = LanguageInterface.Instance.T("mOK")
        Me.Controls.AddRange(New Control() {Me.lblMessage, Me.btnOK})
        Me.AcceptButton = Me.btnOK
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(340, 130)
    End Sub

    ''' <summary>
    ''' The USB device that needs debugging turned on.
    ''' </summary>
    Public Property Dev As UsbDevice
        Get
            Return Me.mDev
        End Get
        Set(value As UsbDevice)
            Me.mDev = value
            Me.lblMessage.Text = String.Format(LanguageInterface.Instance.T("USB debugging is off on {0}. Turn on Developer options > USB debugging on the phone."), value)
        End Set
    End Property

End Class
