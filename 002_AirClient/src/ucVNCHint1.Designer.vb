<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVNCHint1
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTopHint = New System.Windows.Forms.Label()
        Me.picHintImage = New System.Windows.Forms.PictureBox()
        Me.mcpMoveCloud = New AirClient.tbMoveCloudPanelEx()
        Me.pnlHint = New System.Windows.Forms.Panel()
        Me.btnRetry = New quameVik.Components.tbButton()
        Me.btnSelectDevice = New quameVik.Components.tbButton()
        Me.lblHint = New quameVik.CoreModule.skLabel()
        Me.btnTop = New quameVik.Components.tbButton()
        Me.btnGotoScreenShot = New quameVik.Components.tbButton()
        Me.lnkViewSetting = New System.Windows.Forms.LinkLabel()
        Me.pnlOr = New quameVik.Components.tbPanel()
        Me.picOr = New quameVik.Components.tbPictureBox()
        Me.lblOr = New System.Windows.Forms.Label()
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHint.SuspendLayout()
        Me.pnlOr.SuspendLayout()
        CType(Me.picOr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTopHint
        '
        Me.lblTopHint.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTopHint.Location = New System.Drawing.Point(0, 30)
        Me.lblTopHint.Name = "lblTopHint"
        Me.lblTopHint.Size = New System.Drawing.Size(200, 16)
        Me.lblTopHint.TabIndex = 2
        Me.lblTopHint.Text = "未检测到USB连接,请尝试以下操作"
        Me.lblTopHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHintImage
        '
        Me.picHintImage.Location = New System.Drawing.Point(0, 46)
        Me.picHintImage.Name = "picHintImage"
        Me.picHintImage.Size = New System.Drawing.Size(200, 177)
        Me.picHintImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHintImage.TabIndex = 3
        Me.picHintImage.TabStop = False
        '
        'mcpMoveCloud
        '
        Me.mcpMoveCloud.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mcpMoveCloud.BackColor = System.Drawing.Color.White
        Me.mcpMoveCloud.CommonLocation = False
        Me.mcpMoveCloud.Location = New System.Drawing.Point(87, 0)
        Me.mcpMoveCloud.MaximumSize = New System.Drawing.Size(999999, 999999)
        Me.mcpMoveCloud.MinimumSize = New System.Drawing.Size(0, 0)
        Me.mcpMoveCloud.MoveType = 3
        Me.mcpMoveCloud.Name = "mcpMoveCloud"
        Me.mcpMoveCloud.Size = New System.Drawing.Size(25, 24)
        Me.mcpMoveCloud.TabIndex = 4
        Me.mcpMoveCloud.Visible = False
        '
        'pnlHint
        '
        Me.pnlHint.Controls.Add(Me.btnRetry)
        Me.pnlHint.Controls.Add(Me.btnSelectDevice)
        Me.pnlHint.Controls.Add(Me.lblHint)
        Me.pnlHint.Controls.Add(Me.btnTop)
        Me.pnlHint.Controls.Add(Me.btnGotoScreenShot)
        Me.pnlHint.Controls.Add(Me.lnkViewSetting)
        Me.pnlHint.Controls.Add(Me.pnlOr)
        Me.pnlHint.Location = New System.Drawing.Point(0, 226)
        Me.pnlHint.Name = "pnlHint"
        Me.pnlHint.Size = New System.Drawing.Size(200, 195)
        Me.pnlHint.TabIndex = 6
        '
        'btnRetry
        '
        Me.btnRetry.Back = Nothing
        Me.btnRetry.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnRetry.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.btnRetry.Border = Nothing
        Me.btnRetry.BorderRadius = 0
        Me.btnRetry.btnForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnRetry.btnMouseDown = Nothing
        Me.btnRetry.btnMouseDownColor = System.Drawing.Color.Empty
        Me.btnRetry.btnMouseOver = Nothing
        Me.btnRetry.btnMouseOverColor = System.Drawing.Color.Empty
        Me.btnRetry.BuddyControl = Nothing
        Me.btnRetry.Dock = System.Windows.Forms.DockStyle.None
        Me.btnRetry.DockOffset = New System.Drawing.Size(0, 0)
        Me.btnRetry.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnRetry.ForeColor = System.Drawing.Color.White
        Me.btnRetry.Icon = Nothing
        Me.btnRetry.IconAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRetry.IconHorizontalOffset = 0
        Me.btnRetry.IconSize = Nothing
        Me.btnRetry.IconVerticalOffset = 0
        Me.btnRetry.IsPressed = False
        Me.btnRetry.IsSelected = False
        Me.btnRetry.Location = New System.Drawing.Point(-56, -52)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Size = New System.Drawing.Size(210, 32)
        Me.btnRetry.TabIndex = 8
        Me.btnRetry.Text = "重连"
        Me.btnRetry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.Back = Nothing
        Me.btnSelectDevice.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnSelectDevice.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.btnSelectDevice.Border = Nothing
        Me.btnSelectDevice.BorderRadius = 0
        Me.btnSelectDevice.btnForeColor = System.Drawing.Color.White
        Me.btnSelectDevice.btnMouseDown = Nothing
        Me.btnSelectDevice.btnMouseDownColor = System.Drawing.Color.Empty
        Me.btnSelectDevice.btnMouseOver = Nothing
        Me.btnSelectDevice.btnMouseOverColor = System.Drawing.Color.Empty
        Me.btnSelectDevice.BuddyControl = Nothing
        Me.btnSelectDevice.Dock = System.Windows.Forms.DockStyle.None
        Me.btnSelectDevice.DockOffset = New System.Drawing.Size(0, 0)
        Me.btnSelectDevice.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnSelectDevice.ForeColor = System.Drawing.Color.White
        Me.btnSelectDevice.Icon = Nothing
        Me.btnSelectDevice.IconAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSelectDevice.IconHorizontalOffset = 0
        Me.btnSelectDevice.IconSize = Nothing
        Me.btnSelectDevice.IconVerticalOffset = 0
        Me.btnSelectDevice.IsPressed = False
        Me.btnSelectDevice.IsSelected = False
        Me.btnSelectDevice.Location = New System.Drawing.Point(-49, -41)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.Size = New System.Drawing.Size(210, 32)
        Me.btnSelectDevice.TabIndex = 1
        Me.btnSelectDevice.Text = "不清楚如何选择设备？"
        Me.btnSelectDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHint
        '
        Me.lblHint.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblHint.BorderRadius = 8
        Me.lblHint.ClickColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHint.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.lblHint.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblHint.IsMultiline = True
        Me.lblHint.IsPressed = False
        Me.lblHint.IsSelected = False
        Me.lblHint.Location = New System.Drawing.Point(0, 0)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.OffsetX = 0
        Me.lblHint.OffsetY = 0
        Me.lblHint.Size = New System.Drawing.Size(200, 96)
        Me.lblHint.TabIndex = 0
        Me.lblHint.Text = "重连"
        Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHint.TextColor = System.Drawing.SystemColors.GrayText
        Me.lblHint.TextColor2 = System.Drawing.SystemColors.GrayText
        '
        'btnTop
        '
        Me.btnTop.Back = Nothing
        Me.btnTop.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnTop.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.btnTop.Border = Nothing
        Me.btnTop.BorderRadius = 0
        Me.btnTop.btnForeColor = System.Drawing.Color.White
        Me.btnTop.btnMouseDown = Nothing
        Me.btnTop.btnMouseDownColor = System.Drawing.Color.Empty
        Me.btnTop.btnMouseOver = Nothing
        Me.btnTop.btnMouseOverColor = System.Drawing.Color.Empty
        Me.btnTop.BuddyControl = Nothing
        Me.btnTop.Dock = System.Windows.Forms.DockStyle.None
        Me.btnTop.DockOffset = New System.Drawing.Size(0, 0)
        Me.btnTop.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Icon = Nothing
        Me.btnTop.IconAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTop.IconHorizontalOffset = 0
        Me.btnTop.IconSize = Nothing
        Me.btnTop.IconVerticalOffset = 0
        Me.btnTop.IsPressed = False
        Me.btnTop.IsSelected = False
        Me.btnTop.Location = New System.Drawing.Point(-30, -50)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(210, 32)
        Me.btnTop.TabIndex = 2
        Me.btnTop.Text = "重连"
        Me.btnTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGotoScreenShot
        '
        Me.btnGotoScreenShot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnGotoScreenShot.Back = Nothing
        Me.btnGotoScreenShot.BackColor = System.Drawing.Color.Transparent
        Me.btnGotoScreenShot.BackColor2 = System.Drawing.Color.Transparent
        Me.btnGotoScreenShot.Border = Nothing
        Me.btnGotoScreenShot.BorderRadius = 0
        Me.btnGotoScreenShot.btnForeColor = System.Drawing.Color.DeepSkyBlue
        Me.btnGotoScreenShot.btnMouseDown = Nothing
        Me.btnGotoScreenShot.btnMouseDownColor = System.Drawing.Color.Empty
        Me.btnGotoScreenShot.btnMouseOver = Nothing
        Me.btnGotoScreenShot.btnMouseOverColor = Nothing
        Me.btnGotoScreenShot.BuddyControl = Nothing
        Me.btnGotoScreenShot.Dock = System.Windows.Forms.DockStyle.None
        Me.btnGotoScreenShot.DockOffset = New System.Drawing.Size(0, 0)
        Me.btnGotoScreenShot.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnGotoScreenShot.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.btnGotoScreenShot.Icon = Nothing
        Me.btnGotoScreenShot.IconAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnGotoScreenShot.IconHorizontalOffset = 0
        Me.btnGotoScreenShot.IconSize = Nothing
        Me.btnGotoScreenShot.IconVerticalOffset = 0
        Me.btnGotoScreenShot.IsPressed = False
        Me.btnGotoScreenShot.Location = New System.Drawing.Point(-10, -7)
        Me.btnGotoScreenShot.Name = "btnGotoScreenShot"
        Me.btnGotoScreenShot.Size = New System.Drawing.Size(210, 32)
        Me.btnGotoScreenShot.TabIndex = 4
        Me.btnGotoScreenShot.Text = "不清楚如何选择设备？"
        Me.btnGotoScreenShot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkViewSetting
        '
        Me.lnkViewSetting.ActiveLinkColor = System.Drawing.Color.Gray
        Me.lnkViewSetting.Font = New System.Drawing.Font("黑体", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lnkViewSetting.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkViewSetting.LinkColor = System.Drawing.Color.Gray
        Me.lnkViewSetting.Location = New System.Drawing.Point(59, 167)
        Me.lnkViewSetting.Name = "lnkViewSetting"
        Me.lnkViewSetting.Size = New System.Drawing.Size(81, 21)
        Me.lnkViewSetting.TabIndex = 2
        Me.lnkViewSetting.TabStop = True
        Me.lnkViewSetting.Text = "不清楚如何选择设备？"
        Me.lnkViewSetting.VisitedLinkColor = System.Drawing.Color.Gray
        '
        'pnlOr
        '
        Me.pnlOr.BackColor = System.Drawing.Color.Transparent
        Me.pnlOr.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.pnlOr.Controls.Add(Me.picOr)
        Me.pnlOr.Controls.Add(Me.lblOr)
        Me.pnlOr.FillColor = System.Drawing.Color.WhiteSmoke
        Me.pnlOr.Location = New System.Drawing.Point(20, 112)
        Me.pnlOr.Name = "pnlOr"
        Me.pnlOr.RoundCorners = quameVik.Components.tbCorners.All
        Me.pnlOr.Size = New System.Drawing.Size(171, 24)
        Me.pnlOr.TabIndex = 3
        '
        'picOr
        '
        Me.picOr.Location = New System.Drawing.Point(0, 12)
        Me.picOr.Name = "picOr"
        Me.picOr.Size = New System.Drawing.Size(24, 1)
        Me.picOr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOr.TabIndex = 3
        Me.picOr.TabStop = False
        '
        'lblOr
        '
        Me.lblOr.BackColor = System.Drawing.Color.Transparent
        Me.lblOr.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblOr.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.lblOr.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblOr.Location = New System.Drawing.Point(0, 0)
        Me.lblOr.Name = "lblOr"
        Me.lblOr.Size = New System.Drawing.Size(24, 24)
        Me.lblOr.TabIndex = 2
        Me.lblOr.Text = "或"
        Me.lblOr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucVNCHint1
        '
        Me.Controls.Add(Me.lblTopHint)
        Me.Controls.Add(Me.picHintImage)
        Me.Controls.Add(Me.mcpMoveCloud)
        Me.Controls.Add(Me.pnlHint)
        Me.Name = "ucVNCHint1"
        Me.Size = New System.Drawing.Size(200, 421)
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHint.ResumeLayout(False)
        Me.pnlOr.ResumeLayout(False)
        CType(Me.picOr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTopHint As System.Windows.Forms.Label
    Friend WithEvents picHintImage As System.Windows.Forms.PictureBox
    Friend WithEvents mcpMoveCloud As AirClient.tbMoveCloudPanelEx
    Friend WithEvents pnlHint As System.Windows.Forms.Panel
    Friend WithEvents btnRetry As quameVik.Components.tbButton
    Friend WithEvents btnSelectDevice As quameVik.Components.tbButton
    Friend WithEvents lblHint As quameVik.CoreModule.skLabel
    Friend WithEvents btnTop As quameVik.Components.tbButton
    Friend WithEvents btnGotoScreenShot As quameVik.Components.tbButton
    Friend WithEvents lnkViewSetting As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlOr As quameVik.Components.tbPanel
    Friend WithEvents picOr As quameVik.Components.tbPictureBox
    Friend WithEvents lblOr As System.Windows.Forms.Label
End Class
