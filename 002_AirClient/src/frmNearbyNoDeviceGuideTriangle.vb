''' <summary>
''' A small form that holds either an up-pointing or a default triangle image, chosen once at
''' construction. When it loads, it sizes itself from the primary screen's resolution and places
''' itself relative to its owner form, so Owner must be set before the form is shown.
''' </summary>
Public Class frmNearbyNoDeviceGuideTriangle
    Private m_guideTriangleImage As Image
    Sub New(ByVal blnIsUp As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If blnIsUp Then
            m_guideTriangleImage = My.Resources.NoDeviceTriangleUp
        Else
            m_guideTriangleImage = My.Resources.NoDeviceTriangle
        End If


    End Sub


    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Me.CalculationWindow()
    End Sub

    '窗体关闭
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

    Private Sub SetWindowUnActive(ByVal blnUnActive As Boolean)
        ' This only acts when the containing form is in Normal state; it also needs Me.Parent,
        ' because the parent's handle is passed along.
        If FindForm.WindowState = FormWindowState.Normal Then
            Dim fubukiWindow As New gaming.FubukiWindow
            fubukiWindow.SetFormUnActive(Me.Handle, Me.Parent.Handle, blnUnActive)
        End If
    End Sub

    Private Sub CalculationWindow()
        Dim screenWidth = Screen.PrimaryScreen.Bounds.Width
        Dim isMobile As Boolean = screenWidth <= 800
        Dim screenHeight = Screen.PrimaryScreen.Bounds.Height
        Dim unitInfo As Size = New Size(0, 0)
        If isMobile Then
            unitInfo = New Size(CInt(screenWidth / 300), CInt(screenWidth / 300))
        Else
            '不是手机端
            Dim scale As Double = screenWidth / screenHeight
            ' At 2560x1440 the ratio is about 1.78, so this branch applies and the unit is
            ' CInt(1.33) = 1.
            If scale >= (16.0 / 9.0) Then
                unitInfo = New Size(CInt(screenWidth / 1920), CInt(screenWidth / 1920))
            Else
                Dim zoomY = CInt(screenHeight / 1080)
                ' At 1280x1024 this gives CInt(0.95) = 1, and Math.Max keeps the unit at least 1.
                unitInfo = New Size(Math.Max(1, zoomY), Math.Max(1, zoomY))
            End If
        End If

        ' With a unit of 2, the form is 16 high and 27 wide.
        Dim showHeight As Integer = 8 * unitInfo.Width
        Dim showWidth As Integer = CInt(13.5 * unitInfo.Width)
        ' Placed left of the owner (the guide), overlapping it by one unit. Me.Owner must be set
        ' before this runs.
        Me.DesktopLocation = New Point(Me.Owner.Location.X - showWidth + unitInfo.Width, Me.Owner.Location.Y + showHeight)
        Me.ClientSize = New Size(showWidth, showHeight)
    End Sub

End Class
