Imports quameVik.CoreCefSharp

Partial Class frmAddDevice

    ''' <summary>
    ''' The add-device page navigates to this address followed by the code token once a code is
    ''' scanned.
    ''' </summary>
    Private Const WEB_ADDDEVICE_CODE_HOST As String = "airclient://qrcode/"

    Private Sub InitBrowser()
        Me.wbAddDevice = New BrowserTabUserControl() With {.Dock = DockStyle.Fill}
        Me.Controls.Add(Me.wbAddDevice)
    End Sub

End Class
