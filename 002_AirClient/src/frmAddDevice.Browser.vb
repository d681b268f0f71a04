Partial Class frmAddDevice

    ''' <summary>
    ''' The add-device page (Resources\Web\AddDevice.html) navigates to this address followed by
    ''' the code token once a code is scanned.
    ''' </summary>
    Private Const WEB_ADDDEVICE_CODE_HOST As String = "adddevice://code/"

    ''' <summary>
    ''' The add-device page that ships beside the program, shown below the title bar.
    ''' </summary>
    Private Sub InitBrowser()
        Me.wbAddDevice = New BrowserTabUserControl() With {.Location = New Point(1, 28), .Size = New Size(Me.ClientSize.Width - 2, Me.ClientSize.Height - 29),
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        Me.Controls.Add(Me.wbAddDevice)
        Me.wbAddDevice.LoadUrl(New Uri(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Web", "AddDevice.html")).AbsoluteUri)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
