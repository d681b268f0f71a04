<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerificationMobile
    Inherits frmPngBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblTitle = New quameVik.CoreModule.skLabel()
        Me.lblContent = New quameVik.CoreModule.skLabel()
        Me.btnVerification = New quameVik.CoreModule.skButton()
        Me.btnCancel = New quameVik.CoreModule.skButton()
        Me.lblContentEx = New quameVik.CoreModule.skLabel()
        Me.pnlSplit = New quameVik.CoreModule.skPanel()
        Me.lblNotPhone = New quameVik.CoreModule.skLabel()
        Me.lklSwitchAccount = New quameVik.CoreModule.skLinkLabel()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("PingFang SC", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(27, 83)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(346, 18)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "需要拔掉手机关闭导航仪"
        '
        'lblContent
        '
        Me.lblContent.BackColor = System.Drawing.Color.Transparent
        Me.lblContent.Font = New System.Drawing.Font("PingFang SC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblContent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblContent.Location = New System.Drawing.Point(27, 126)
        Me.lblContent.Name = "lblContent"
        Me.lblContent.Size = New System.Drawing.Size(500, 50)
        Me.lblContent.TabIndex = 0
        Me.lblContent.Text = "您需要在手机上完成DA设置才能继续使用。"
        '
        'btnVerification
        '
        Me.btnVerification.BackColor = System.Drawing.Color.Transparent
        Me.btnVerification.BackgroundImageAlpha = CType(255, Byte)
        Me.btnVerification.BackgroundImageColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnVerification.BackgroundImageSpec = quameVik.CoreModule.spec.LINK_LABEL_BACKGROUND_IMAGE_DEFAULT
        Me.btnVerification.BackgroundRightBottomCorner = True
        Me.btnVerification.BackgroundRightTopCorner = True
        Me.btnVerification.Font = New System.Drawing.Font("PingFang SC", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnVerification.ForeColor = System.Drawing.Color.White
        Me.btnVerification.FrameColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnVerification.FrameMessage = ""
        Me.btnVerification.Highlight = True
        Me.btnVerification.ImageAlpha = CType(255, Byte)
        Me.btnVerification.Location = New System.Drawing.Point(241, 130)
        Me.btnVerification.Name = "btnVerification"
        Me.btnVerification.RealTimeColor = False
        Me.btnVerification.ScaleHeight = 44
        Me.btnVerification.ScaleWidth = 216
        Me.btnVerification.ShowFrame = False
        Me.btnVerification.Size = New System.Drawing.Size(108, 44)
        Me.btnVerification.SpecBackgroundImageNotice = quameVik.CoreModule.spec.BACKGROUND_IMAGE_NOTICE_NONE
        Me.btnVerification.SpecColorHot = quameVik.CoreModule.spec.COLOR_HOT_DEFAULT
        Me.btnVerification.SpecLocationFrameMessage = quameVik.CoreModule.spec.STRING_LOCATION_CENTER_DEFAULT
        Me.btnVerification.SpecRoundCornerFrame = quameVik.CoreModule.spec.ROUND_CORNER_PNLKIT_DEFAULT
        Me.btnVerification.SpecSingleColor = quameVik.CoreModule.spec.DEFAULT_IMAGE_ALPHA_DEFAULT
        Me.btnVerification.SpecSize = Global.quameVik.CoreModule.spec.BUTTON_SPEC.LARGE
        Me.btnVerification.SpecSplitPanelColor = quameVik.CoreModule.spec.COLOR_SPLIT_PANEL_DEFAULT
        Me.btnVerification.SpecStyle = Global.quameVik.CoreModule.spec.BUTTON_STYPE.ROUND_CORNER
        Me.btnVerification.SplitPanelColor = System.Drawing.Color.Transparent
        Me.btnVerification.SplitPanelWidth = 20
        Me.btnVerification.Text = "重新连接"
        Me.btnVerification.UseCustomFont = True
        Me.btnVerification.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImageAlpha = CType(255, Byte)
        Me.btnCancel.BackgroundImageColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnCancel.BackgroundImageSpec = quameVik.CoreModule.spec.LINK_LABEL_BACKGROUND_IMAGE_DEFAULT
        Me.btnCancel.BackgroundRightBottomCorner = True
        Me.btnCancel.BackgroundRightTopCorner = True
        Me.btnCancel.Font = New System.Drawing.Font("PingFang SC", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FrameColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnCancel.FrameMessage = ""
        Me.btnCancel.Highlight = True
        Me.btnCancel.ImageAlpha = CType(255, Byte)
        Me.btnCancel.Location = New System.Drawing.Point(362, 130)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RealTimeColor = False
        Me.btnCancel.ScaleHeight = 44
        Me.btnCancel.ScaleWidth = 216
        Me.btnCancel.ShowFrame = False
        Me.btnCancel.Size = New System.Drawing.Size(108, 44)
        Me.btnCancel.SpecBackgroundImageNotice = quameVik.CoreModule.spec.BACKGROUND_IMAGE_NOTICE_NONE
        Me.btnCancel.SpecColorHot = quameVik.CoreModule.spec.COLOR_HOT_DEFAULT
        Me.btnCancel.SpecLocationFrameMessage = quameVik.CoreModule.spec.STRING_LOCATION_CENTER_DEFAULT
        Me.btnCancel.SpecRoundCornerFrame = quameVik.CoreModule.spec.ROUND_CORNER_PNLKIT_DEFAULT
        Me.btnCancel.SpecSingleColor = quameVik.CoreModule.spec.DEFAULT_IMAGE_ALPHA_DEFAULT
        Me.btnCancel.SpecSize = Global.quameVik.CoreModule.spec.BUTTON_SPEC.LARGE
        Me.btnCancel.SpecSplitPanelColor = quameVik.CoreModule.spec.COLOR_SPLIT_PANEL_DEFAULT
        Me.btnCancel.SpecStyle = Global.quameVik.CoreModule.spec.BUTTON_STYPE.ROUND_CORNER
        Me.btnCancel.SplitPanelColor = System.Drawing.Color.Transparent
        Me.btnCancel.SplitPanelWidth = 20
        Me.btnCancel.Text = "刷新状态"
        Me.btnCancel.UseCustomFont = True
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblContentEx
        '
        Me.lblContentEx.BackColor = System.Drawing.Color.Transparent
        Me.lblContentEx.Font = New System.Drawing.Font("PingFang SC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblContentEx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblContentEx.Location = New System.Drawing.Point(27, 189)
        Me.lblContentEx.Name = "lblContentEx"
        Me.lblContentEx.Size = New System.Drawing.Size(500, 50)
        Me.lblContentEx.TabIndex = 0
        Me.lblContentEx.Text = "*请勿直接插在导航仪上，否则可能导致部分文件丢失。"
        '
        'pnlSplit
        '
        Me.pnlSplit.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.pnlSplit.Location = New System.Drawing.Point(27, 266)
        Me.pnlSplit.Name = "pnlSplit"
        Me.pnlSplit.Size = New System.Drawing.Size(500, 2)
        Me.pnlSplit.TabIndex = 1
        '
        'lblNotPhone
        '
        Me.lblNotPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblNotPhone.Font = New System.Drawing.Font("PingFang SC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNotPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lblNotPhone.Location = New System.Drawing.Point(27, 291)
        Me.lblNotPhone.Name = "lblNotPhone"
        Me.lblNotPhone.Size = New System.Drawing.Size(162, 18)
        Me.lblNotPhone.TabIndex = 0
        Me.lblNotPhone.Text = "不是您的手机号？"
        '
        'lklSwitchAccount
        '
        Me.lklSwitchAccount.BackColor = System.Drawing.Color.Transparent
        Me.lklSwitchAccount.FontStyle = System.Drawing.FontStyle.Regular
        Me.lklSwitchAccount.FontSize = 12.0!
        Me.lklSwitchAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.lklSwitchAccount.Location = New System.Drawing.Point(194, 291)
        Me.lklSwitchAccount.Name = "lklSwitchAccount"
        Me.lklSwitchAccount.Size = New System.Drawing.Size(90, 15)
        Me.lklSwitchAccount.SpecCustomFont = True
        Me.lklSwitchAccount.Text = "点此切换账号"
        '
        'frmVerificationMobile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 318)
        Me.Controls.Add(Me.lklSwitchAccount)
        Me.Controls.Add(Me.lblNotPhone)
        Me.Controls.Add(Me.pnlSplit)
        Me.Controls.Add(Me.lblContentEx)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnVerification)
        Me.Controls.Add(Me.lblContent)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("PingFang TC", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Icon = Global.AirClient.My.Resources.Resources.ICON緩存
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(553, 318)
        Me.Name = "frmVerificationMobile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As quameVik.CoreModule.skLabel
    Friend WithEvents lblContent As quameVik.CoreModule.skLabel
    Friend WithEvents btnVerification As quameVik.CoreModule.skButton
    Friend WithEvents btnCancel As quameVik.CoreModule.skButton
    Friend WithEvents lblContentEx As quameVik.CoreModule.skLabel
    Friend WithEvents pnlSplit As quameVik.CoreModule.skPanel
    Friend WithEvents lblNotPhone As quameVik.CoreModule.skLabel
    Friend WithEvents lklSwitchAccount As quameVik.CoreModule.skLinkLabel
End Class
