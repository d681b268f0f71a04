<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVNCHintEx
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
        Me.lblHint = New quameVik.CoreModule.skLabel()
        Me.btnGotoScreenShot = New quameVik.Components.tbButton()
        Me.btnSelectDevice = New quameVik.Components.tbButton()
        Me.btnRetry = New quameVik.Components.tbButton()
        Me.pnlOr = New quameVik.Components.tbPanel()
        Me.lblOr = New System.Windows.Forms.Label()
        Me.picOr = New quameVik.Components.tbPictureBox()
        Me.btnTop = New quameVik.Components.tbButton()
        Me.lnkViewSetting = New System.Windows.Forms.LinkLabel()
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOr.SuspendLayout()
        CType(Me.picOr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTopHint
        '
        Me.lblTopHint.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTopHint.AutoSize = True
        Me.lblTopHint.BackColor = System.Drawing.Color.Transparent
        Me.lblTopHint.Font = New System.Drawing.Font("Microsoft YaHei", 24.0!)
        Me.lblTopHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTopHint.Location = New System.Drawing.Point(171, 228)
        Me.lblTopHint.Name = "lblTopHint"
        Me.lblTopHint.Size = New System.Drawing.Size(171, 39)
        Me.lblTopHint.TabIndex = 10
        Me.lblTopHint.Text = "Connecting"
        '
        'picHintImage
        '
        Me.picHintImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picHintImage.BackColor = System.Drawing.Color.Transparent
        Me.picHintImage.Location = New System.Drawing.Point(403, 195)
        Me.picHintImage.Name = "picHintImage"
        Me.picHintImage.Size = New System.Drawing.Size(78, 78)
        Me.picHintImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHintImage.TabIndex = 11
        Me.picHintImage.TabStop = False
        '
        'lblHint
        '
        Me.lblHint.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblHint.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!)
        Me.lblHint.Location = New System.Drawing.Point(26, 147)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(800, 79)
        Me.lblHint.TabIndex = 21
        Me.lblHint.Text = "Connecting"
        Me.lblHint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnGotoScreenShot
        '
        Me.btnGotoScreenShot.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGotoScreenShot.Background = Nothing
        Me.btnGotoScreenShot.BackgroundImage = Global.AirClient.My.Resources.Resources.button_Locate_Device
        Me.btnGotoScreenShot.Color = System.Drawing.Color.White
        Me.btnGotoScreenShot.ColorAfterClicked = Nothing
        Me.btnGotoScreenShot.ColorAfterMouseOver = Nothing
        Me.btnGotoScreenShot.FlatAppearance.BorderSize = 0
        Me.btnGotoScreenShot.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnGotoScreenShot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnGotoScreenShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGotoScreenShot.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!)
        Me.btnGotoScreenShot.ForeColor = System.Drawing.Color.White
        Me.btnGotoScreenShot.Image = Nothing
        Me.btnGotoScreenShot.ImageAfterClicked = Nothing
        Me.btnGotoScreenShot.ImageAfterMouseOver = Nothing
        Me.btnGotoScreenShot.Location = New System.Drawing.Point(371, 469)
        Me.btnGotoScreenShot.Name = "btnGotoScreenShot"
        Me.btnGotoScreenShot.NeedCustomPaint = False
        Me.btnGotoScreenShot.Size = New System.Drawing.Size(160, 45)
        Me.btnGotoScreenShot.TabIndex = 24
        Me.btnGotoScreenShot.Text = "Locate Device"
        Me.btnGotoScreenShot.TextColorAfterClicked = Nothing
        Me.btnGotoScreenShot.TextColorAfterMouseOver = Nothing
        Me.btnGotoScreenShot.UseVisualStyleBackColor = True
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSelectDevice.Background = Nothing
        Me.btnSelectDevice.BackgroundImage = Global.AirClient.My.Resources.Resources.connect_button
        Me.btnSelectDevice.Color = System.Drawing.Color.White
        Me.btnSelectDevice.ColorAfterClicked = Nothing
        Me.btnSelectDevice.ColorAfterMouseOver = Nothing
        Me.btnSelectDevice.FlatAppearance.BorderSize = 0
        Me.btnSelectDevice.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSelectDevice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSelectDevice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectDevice.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!)
        Me.btnSelectDevice.ForeColor = System.Drawing.Color.White
        Me.btnSelectDevice.Image = Nothing
        Me.btnSelectDevice.ImageAfterClicked = Nothing
        Me.btnSelectDevice.ImageAfterMouseOver = Nothing
        Me.btnSelectDevice.Location = New System.Drawing.Point(315, 469)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.NeedCustomPaint = False
        Me.btnSelectDevice.Size = New System.Drawing.Size(160, 45)
        Me.btnSelectDevice.TabIndex = 22
        Me.btnSelectDevice.Text = "Select devices"
        Me.btnSelectDevice.TextColorAfterClicked = Nothing
        Me.btnSelectDevice.TextColorAfterMouseOver = Nothing
        Me.btnSelectDevice.UseVisualStyleBackColor = True
        '
        'btnRetry
        '
        Me.btnRetry.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRetry.Background = Nothing
        Me.btnRetry.BackgroundImage = Global.AirClient.My.Resources.Resources.button_try_again
        Me.btnRetry.Color = System.Drawing.Color.White
        Me.btnRetry.ColorAfterClicked = Nothing
        Me.btnRetry.ColorAfterMouseOver = Nothing
        Me.btnRetry.FlatAppearance.BorderSize = 0
        Me.btnRetry.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRetry.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRetry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetry.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!)
        Me.btnRetry.ForeColor = System.Drawing.Color.White
        Me.btnRetry.Image = Nothing
        Me.btnRetry.ImageAfterClicked = Nothing
        Me.btnRetry.ImageAfterMouseOver = Nothing
        Me.btnRetry.Location = New System.Drawing.Point(343, 301)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.NeedCustomPaint = False
        Me.btnRetry.Size = New System.Drawing.Size(147, 42)
        Me.btnRetry.TabIndex = 23
        Me.btnRetry.Text = "Try Again"
        Me.btnRetry.TextColorAfterClicked = Nothing
        Me.btnRetry.TextColorAfterMouseOver = Nothing
        Me.btnRetry.UseVisualStyleBackColor = True
        '
        'pnlOr
        '
        Me.pnlOr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlOr.Controls.Add(Me.lblOr)
        Me.pnlOr.Controls.Add(Me.picOr)
        Me.pnlOr.Location = New System.Drawing.Point(332, 379)
        Me.pnlOr.Name = "pnlOr"
        Me.pnlOr.Size = New System.Drawing.Size(222, 45)
        Me.pnlOr.TabIndex = 25
        '
        'lblOr
        '
        Me.lblOr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblOr.Font = New System.Drawing.Font("Microsoft YaHei", 8.0!)
        Me.lblOr.Location = New System.Drawing.Point(86, 0)
        Me.lblOr.Name = "lblOr"
        Me.lblOr.Size = New System.Drawing.Size(32, 45)
        Me.lblOr.TabIndex = 1
        Me.lblOr.Text = "OR"
        Me.lblOr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picOr
        '
        Me.picOr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picOr.Background = System.Drawing.Color.White
        Me.picOr.BackgroundImage = Global.AirClient.My.Resources.Resources.operate_line
        Me.picOr.ErrorImage = Nothing
        Me.picOr.InitialImage = Nothing
        Me.picOr.Location = New System.Drawing.Point(8, -1)
        Me.picOr.Name = "picOr"
        Me.picOr.Size = New System.Drawing.Size(49, 46)
        Me.picOr.TabIndex = 0
        '
        'btnTop
        '
        Me.btnTop.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTop.Background = Nothing
        Me.btnTop.BackgroundImage = Global.AirClient.My.Resources.Resources.button_Connect_devices
        Me.btnTop.Color = System.Drawing.Color.White
        Me.btnTop.ColorAfterClicked = Nothing
        Me.btnTop.ColorAfterMouseOver = Nothing
        Me.btnTop.FlatAppearance.BorderSize = 0
        Me.btnTop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnTop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!)
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Image = Nothing
        Me.btnTop.ImageAfterClicked = Nothing
        Me.btnTop.ImageAfterMouseOver = Nothing
        Me.btnTop.Location = New System.Drawing.Point(307, 261)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.NeedCustomPaint = False
        Me.btnTop.Size = New System.Drawing.Size(155, 42)
        Me.btnTop.TabIndex = 14
        Me.btnTop.Text = "Connect devices"
        Me.btnTop.TextColorAfterClicked = Nothing
        Me.btnTop.TextColorAfterMouseOver = Nothing
        Me.btnTop.UseVisualStyleBackColor = True
        '
        'lnkViewSetting
        '
        Me.lnkViewSetting.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lnkViewSetting.AutoSize = True
        Me.lnkViewSetting.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Underline)
        Me.lnkViewSetting.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lnkViewSetting.Location = New System.Drawing.Point(334, 354)
        Me.lnkViewSetting.Name = "lnkViewSetting"
        Me.lnkViewSetting.Size = New System.Drawing.Size(152, 19)
        Me.lnkViewSetting.TabIndex = 18
        Me.lnkViewSetting.TabStop = True
        Me.lnkViewSetting.Text = "Go to AirDroid account"
        '
        'ucVNCHintEx
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.btnGotoScreenShot)
        Me.Controls.Add(Me.btnSelectDevice)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.lblTopHint)
        Me.Controls.Add(Me.picHintImage)
        Me.Controls.Add(Me.pnlOr)
        Me.Controls.Add(Me.btnTop)
        Me.Controls.Add(Me.lnkViewSetting)
        Me.DoubleBuffered = True
        Me.Name = "ucVNCHintEx"
        Me.Size = New System.Drawing.Size(859, 581)
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOr.ResumeLayout(False)
        CType(Me.picOr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTopHint As Label
    Friend WithEvents picHintImage As PictureBox
    Friend WithEvents lblHint As quameVik.CoreModule.skLabel
    Friend WithEvents btnGotoScreenShot As quameVik.Components.tbButton
    Friend WithEvents btnSelectDevice As quameVik.Components.tbButton
    Friend WithEvents btnRetry As quameVik.Components.tbButton
    Friend WithEvents pnlOr As quameVik.Components.tbPanel
    Friend WithEvents lblOr As Label
    Friend WithEvents picOr As quameVik.Components.tbPictureBox
    Friend WithEvents btnTop As quameVik.Components.tbButton
    Friend WithEvents lnkViewSetting As LinkLabel
End Class
