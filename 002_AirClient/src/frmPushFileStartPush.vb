''' <summary>
''' Host of the push/delete wizard: a header with one step control per step (a circle with the step
''' mark and the step text). Header slot 0 is the settings step, 1 device selection, 2 the upload.
''' Opened for a device, it is the push wizard: its settings step fills the window.
''' </summary>
Public Class frmPushFileStartPush
    Inherits frmFilePushBase

    Protected pnlHeader As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .Height = 40, .WrapContents = False}
    Protected SelectDeviceControl As New StepHeader() With {.CircleText = "1"}
    Protected SettingControl As New StepHeader() With {.CircleText = "2"}
    Protected uploadingControl As New StepHeader() With {.CircleText = "3"}

    Public Sub New()
        MyBase.New()
        Me.pnlHeader.Controls.AddRange(New Control() {Me.SelectDeviceControl, Me.SettingControl, Me.uploadingControl})
        Me.Controls.Add(Me.pnlHeader)
    End Sub

    Private mDevice As AirDevice
    Private mSetting As frmPushFileSetting

    ''' <summary>The push wizard for a device: the files its setting step lists are sent to it as a FilePush task under TaskID.</summary>
    Public Sub New(ByVal dev As AirDevice)
        Me.New()
        Me.mDevice = dev
        Me.ClientSize = New Size(600, 323)
        Me.SetHeaderText(1, Translations.Strings.ManageFileDialog._Select_Device)
        Me.SetHeaderText(0, Translations.Strings.ManagePhotoDialog._Select_Files)
        Me.SetHeaderText(2, Translations.Strings.TransferMessage._Push)
        Me.mSetting = New frmPushFileSetting() With {.TopLevel = False, .Dock = DockStyle.Fill}
        Me.ShowSetting(Me, Me.mSetting)
        AddHandler Me.mSetting.OnOK, AddressOf Me.Setting_OnOK
    End Sub

    ''' <summary>Shows a settings step inside the host window, over its other controls.</summary>
    Protected Sub ShowSetting(ByVal host As Control, ByVal setting As frmPushFileSetting)
        host.Controls.Add(setting)
        setting.BringToFront()
        setting.Show()
    End Sub

    ''' <summary>Without files the wizard ends; else the device gets them, reads its task lists again and the wizard closes.</summary>
    Private Sub Setting_OnOK(ByVal sender As Object, ByVal e As EventArgs)
        If Me.mSetting.UploadingTasks.Count > 0 Then
            Me.mDevice.DeviceFile.AddTransTaskList(Me.TaskID, "FilePush", Me.mSetting.UploadingTasks, New AsyncCallback(AddressOf Me.OnPushCallBack), Me.mDevice.DeviceFile)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub OnPushCallBack(ByVal result As IAsyncResult)
        DeviceCmd.OnPushCallBack(result)
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             Me.mDevice.DeviceFile.FlushTaskList()
                                             Me.Close()
                                         End Sub))
    End Sub

    ''' <summary>Sets the text of header slot intIndex (0 settings, 1 device selection, 2 upload).</summary>
    Protected Sub SetHeaderText(ByVal intIndex As Integer, ByVal strText As String)
        Dim headers As StepHeader() = {Me.SettingControl, Me.SelectDeviceControl, Me.uploadingControl}
        If intIndex >= 0 AndAlso intIndex < headers.Length Then headers(intIndex).Text = strText
    End Sub

    ''' <summary>One step of the wizard header: CircleText in a circle, then the step text.</summary>
    Public Class StepHeader
        Inherits Control

        Private mstrCircleText As String = ""

        Public Sub New()
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint, True)
            Me.Size = New Size(180, 36)
        End Sub

        Public Property CircleText As String
            Get
                Return Me.mstrCircleText
            End Get
            Set(value As String)
                Me.mstrCircleText = value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim rc As New Rectangle(4, (Me.Height - 24) \ 2, 24, 24)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using br As New SolidBrush(Color.FromArgb(48, 142, 239))
                e.Graphics.FillEllipse(br, rc)
            End Using
            TextRenderer.DrawText(e.Graphics, Me.CircleText, Me.Font, rc, Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Rectangle(rc.Right + 6, 0, Me.Width - rc.Right - 6, Me.Height), Me.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Class
