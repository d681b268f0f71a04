Partial Class frmPushDeleteTaskList

    Friend WithEvents lblStatus As New Label() With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 24}
    Friend WithEvents lblDoing As New Label() With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 24}
    Friend WithEvents btnDelete As New Button() With {.Text = Translations.Strings.BasicFunction._Delete_File}
    Friend WithEvents btnCancel As New Button() With {.Text = Translations.Strings.BasicFunction._Btn_Cancel}

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' With right-to-left flow, Cancel, added first, sits at the right edge and Delete sits to
        ' its left.
        Dim pnlButtons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {Me.btnCancel, Me.btnDelete})
        ' Later-added controls dock first, so pnlButtons takes the bottom and lblStatus ends above
        ' lblDoing. All of them are added before MyBase.OnLoad, so the Load handlers find them in
        ' place.
        Me.Controls.AddRange(New Control() {Me.lblDoing, Me.lblStatus, pnlButtons})
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' While a task runs, Cancel pauses it.
    ''' </summary>
    Private Sub RefreshButtonPause()
        Me.btnCancel.Text = Translations.Strings.BasicFunction._Btn_Pause
        Me.btnCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' The status line's DPI note: the screen's horizontal and vertical DPI joined by the separator.
    ''' </summary>
    Private Shadows Class DeviceDpi
        ''' <summary>
        ''' The one shared instance is created when the type is first used, and getInstance always
        ''' returns it.
        ''' </summary>
        Private Shared mInstance As New DeviceDpi()
        Public Shared Function getInstance() As DeviceDpi
            Return mInstance
        End Function
        Public Function deviceDpi(ByVal strSeparator As String) As String
            ' A Graphics made from a zero handle measures the desktop screen; the Using block
            ' disposes it after reading. For example, 96 DPI with "x" gives "96x96".
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiX & strSeparator & g.DpiY
            End Using
        End Function
    End Class

End Class
