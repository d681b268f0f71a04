<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSOS
    Inherits AirClient.frmPngBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSOS))
        Me.pnlMain = New quameVik.Components.tbPanel()
        Me.btnShowDeviceInfo = New quameVik.Components.tbButton()
        Me.picSeparator = New System.Windows.Forms.PictureBox()
        Me.btnDeviceInfoIcon = New quameVik.Components.tbButton()
        Me.lnkShowDeviceInfo = New System.Windows.Forms.LinkLabel()
        Me.Tooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblSafeModeWin = New quameVik.Components.tbRollTextLabel()
        Me.pbSafeModeWin = New System.Windows.Forms.PictureBox()
        Me.btnClose = New quameVik.CoreModule.skButton()
        Me.btnMini = New quameVik.CoreModule.skButton()
        Me.btnMax = New quameVik.CoreModule.skButton()
        Me.lblTitle = New quameVik.CoreModule.skButton()
        Me.pnlMain.SuspendLayout()
        CType(Me.picSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSafeModeWin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.btnShowDeviceInfo)
        Me.pnlMain.Controls.Add(Me.picSeparator)
        Me.pnlMain.Controls.Add(Me.btnDeviceInfoIcon)
        Me.pnlMain.Controls.Add(Me.lnkShowDeviceInfo)
        Me.pnlMain.Location = New System.Drawing.Point(5, 4)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(373, 42)
        Me.pnlMain.TabIndex = 120
        '
        'btnShowDeviceInfo
        '
        Me.btnShowDeviceInfo.AutoEllipsis = True
        Me.btnShowDeviceInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnShowDeviceInfo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnShowDeviceInfo.FlatAppearance.BorderSize = 0
        Me.btnShowDeviceInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnShowDeviceInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnShowDeviceInfo.Font = New System.Drawing.Font("Microsoft YaHei", 10.0!)
        Me.btnShowDeviceInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShowDeviceInfo.Location = New System.Drawing.Point(307, 4)
        Me.btnShowDeviceInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnShowDeviceInfo.Name = "btnShowDeviceInfo"
        Me.btnShowDeviceInfo.Size = New System.Drawing.Size(40, 40)
        Me.btnShowDeviceInfo.TabIndex = 122
        Me.btnShowDeviceInfo.TabStop = False
        Me.btnShowDeviceInfo.Text = "SOS"
        Me.btnShowDeviceInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnShowDeviceInfo.UseVisualStyleBackColor = False
        '
        'picSeparator
        '
        Me.picSeparator.Image = CType(resources.GetObject("picSeparator.Image"), System.Drawing.Image)
        Me.picSeparator.Location = New System.Drawing.Point(295, 0)
        Me.picSeparator.Name = "picSeparator"
        Me.picSeparator.Size = New System.Drawing.Size(28, 45)
        Me.picSeparator.TabIndex = 121
        Me.picSeparator.TabStop = False
        '
        'btnDeviceInfoIcon
        '
        Me.btnDeviceInfoIcon.AutoEllipsis = True
        Me.btnDeviceInfoIcon.BackColor = System.Drawing.Color.Transparent
        Me.btnDeviceInfoIcon.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDeviceInfoIcon.FlatAppearance.BorderSize = 0
        Me.btnDeviceInfoIcon.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDeviceInfoIcon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDeviceInfoIcon.Image = CType(resources.GetObject("btnDeviceInfoIcon.Image"), System.Drawing.Image)
        Me.btnDeviceInfoIcon.Location = New System.Drawing.Point(2, 6)
        Me.btnDeviceInfoIcon.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDeviceInfoIcon.Name = "btnDeviceInfoIcon"
        Me.btnDeviceInfoIcon.Size = New System.Drawing.Size(7, 7)
        Me.btnDeviceInfoIcon.TabIndex = 108
        Me.btnDeviceInfoIcon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDeviceInfoIcon.UseVisualStyleBackColor = False
        '
        'lnkShowDeviceInfo
        '
        Me.lnkShowDeviceInfo.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkShowDeviceInfo.AutoEllipsis = True
        Me.lnkShowDeviceInfo.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lnkShowDeviceInfo.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkShowDeviceInfo.Location = New System.Drawing.Point(12, 3)
        Me.lnkShowDeviceInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.lnkShowDeviceInfo.Name = "lnkShowDeviceInfo"
        Me.lnkShowDeviceInfo.Size = New System.Drawing.Size(271, 39)
        Me.lnkShowDeviceInfo.TabIndex = 117
        Me.lnkShowDeviceInfo.TabStop = True
        Me.lnkShowDeviceInfo.Text = "toptop supports SylaDor to connect other users to your device."
        Me.lnkShowDeviceInfo.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'Tooltip
        '
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(6, 6)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(0)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(24, 24)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picIcon.TabIndex = 10
        Me.picIcon.TabStop = False
        '
        'lblSafeModeWin
        '
        Me.lblSafeModeWin.BackColor = System.Drawing.Color.Transparent
        Me.lblSafeModeWin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSafeModeWin.Location = New System.Drawing.Point(86, 3)
        Me.lblSafeModeWin.Name = "lblSafeModeWin"
        Me.lblSafeModeWin.Rolltext = Nothing
        Me.lblSafeModeWin.Rolltime = CType(500, Short)
        Me.lblSafeModeWin.SI_RollIsShifted = True
        Me.lblSafeModeWin.SI_ShowScrollBar = False
        Me.lblSafeModeWin.Size = New System.Drawing.Size(0, 31)
        Me.lblSafeModeWin.TabIndex = 115
        Me.lblSafeModeWin.Text = "TextBox1"
        Me.lblSafeModeWin.TextAlignV = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSafeModeWin.Visible = False
        '
        'pbSafeModeWin
        '
        Me.pbSafeModeWin.Location = New System.Drawing.Point(61, 12)
        Me.pbSafeModeWin.Name = "pbSafeModeWin"
        Me.pbSafeModeWin.Size = New System.Drawing.Size(34, 15)
        Me.pbSafeModeWin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbSafeModeWin.TabIndex = 114
        Me.pbSafeModeWin.TabStop = False
        Me.pbSafeModeWin.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.IsPngImage = False
        Me.btnClose.Location = New System.Drawing.Point(361, 12)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnClose.ShowDivisionLine = quameVik.ToolbarDivLine.None
        Me.btnClose.Size = New System.Drawing.Size(14, 14)
        Me.btnClose.TabIndex = 9
        Me.btnClose.TabStop = False
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMini
        '
        Me.btnMini.BackColor = System.Drawing.Color.Transparent
        Me.btnMini.BackgroundImage = CType(resources.GetObject("btnMini.BackgroundImage"), System.Drawing.Image)
        Me.btnMini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMini.ForeColor = System.Drawing.Color.White
        Me.btnMini.IsPngImage = False
        Me.btnMini.Location = New System.Drawing.Point(315, 12)
        Me.btnMini.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMini.Name = "btnMini"
        Me.btnMini.ShowDivisionLine = quameVik.ToolbarDivLine.None
        Me.btnMini.Size = New System.Drawing.Size(14, 14)
        Me.btnMini.TabIndex = 8
        Me.btnMini.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMax
        '
        Me.btnMax.BackColor = System.Drawing.Color.Transparent
        Me.btnMax.BackgroundImage = CType(resources.GetObject("btnMax.BackgroundImage"), System.Drawing.Image)
        Me.btnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMax.ForeColor = System.Drawing.Color.White
        Me.btnMax.IsPngImage = False
        Me.btnMax.Location = New System.Drawing.Point(338, 12)
        Me.btnMax.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.ShowDivisionLine = quameVik.ToolbarDivLine.None
        Me.btnMax.Size = New System.Drawing.Size(14, 14)
        Me.btnMax.TabIndex = 6
        Me.btnMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft YaHei", 11.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTitle.IsPngImage = False
        Me.lblTitle.Location = New System.Drawing.Point(17, 12)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.ShowDivisionLine = quameVik.ToolbarDivLine.None
        Me.lblTitle.Size = New System.Drawing.Size(160, 14)
        Me.lblTitle.TabIndex = 7
        Me.lblTitle.Text = "User help - ID:"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(384, 491)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblSafeModeWin)
        Me.Controls.Add(Me.pbSafeModeWin)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMini)
        Me.Controls.Add(Me.btnMax)
        Me.Controls.Add(Me.lblTitle)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(338, 224)
        Me.Name = "frmSOS"
        Me.Text = "SOS"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.picSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSafeModeWin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents btnShowDeviceInfo As quameVik.Components.tbButton
    Friend WithEvents picSeparator As System.Windows.Forms.PictureBox
    Friend WithEvents btnDeviceInfoIcon As quameVik.Components.tbButton
    Friend WithEvents lnkShowDeviceInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents Tooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblSafeModeWin As quameVik.Components.tbRollTextLabel
    Friend WithEvents pbSafeModeWin As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As quameVik.CoreModule.skButton
    Friend WithEvents btnMini As quameVik.CoreModule.skButton
    Friend WithEvents btnMax As quameVik.CoreModule.skButton
    Friend WithEvents lblTitle As quameVik.CoreModule.skButton
End Class
