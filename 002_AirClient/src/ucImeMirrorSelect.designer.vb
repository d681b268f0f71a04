<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucImeMirrorSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picIme = New System.Windows.Forms.PictureBox()
        Me.picMirror = New System.Windows.Forms.PictureBox()
        Me.lblIme = New System.Windows.Forms.Label()
        Me.lblMirror = New System.Windows.Forms.Label()
        Me.btnIme = New quameVik.Components.tbButton()
        Me.btnCamera = New quameVik.Components.tbButton()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnMirror = New quameVik.Components.tbButton()
        Me.btnScreenShot = New quameVik.Components.tbButton()
        Me.picCamera = New System.Windows.Forms.PictureBox()
        Me.picScreenshot = New System.Windows.Forms.PictureBox()
        Me.lblCamera = New System.Windows.Forms.Label()
        Me.lblScreenshot = New System.Windows.Forms.Label()
        Me.pnlTitle = New quameVik.Components.tbPanel()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.pnlExpired = New quameVik.Components.tbPanel()
        Me.lblExpire = New System.Windows.Forms.Label()
        Me.picExpiredWarnning = New quameVik.Components.tbPictureBox()
        Me.btnMore = New quameVik.CoreModule.skButton()
        Me.btnEdit = New quameVik.CoreModule.skButton()
        Me.btnTitle = New quameVik.CoreModule.skButton()
        CType(Me.picIme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMirror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.picCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScreenshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitle.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.pnlExpired.SuspendLayout()
        CType(Me.picExpiredWarnning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picIme
        '
        Me.picIme.Location = New System.Drawing.Point(38, 28)
        Me.picIme.Name = "picIme"
        Me.picIme.Size = New System.Drawing.Size(62, 70)
        Me.picIme.TabIndex = 0
        Me.picIme.TabStop = False
        '
        'picMirror
        '
        Me.picMirror.Location = New System.Drawing.Point(168, 29)
        Me.picMirror.Name = "picMirror"
        Me.picMirror.Size = New System.Drawing.Size(62, 70)
        Me.picMirror.TabIndex = 1
        Me.picMirror.TabStop = False
        '
        'lblIme
        '
        Me.lblIme.Font = New System.Drawing.Font("Microsoft YaHei", 11.0!)
        Me.lblIme.Location = New System.Drawing.Point(38, 114)
        Me.lblIme.Name = "lblIme"
        Me.lblIme.Size = New System.Drawing.Size(60, 27)
        Me.lblIme.TabIndex = 0
        Me.lblIme.Text = "IME"
        Me.lblIme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMirror
        '
        Me.lblMirror.Font = New System.Drawing.Font("Microsoft YaHei", 11.0!)
        Me.lblMirror.Location = New System.Drawing.Point(166, 112)
        Me.lblMirror.Name = "lblMirror"
        Me.lblMirror.Size = New System.Drawing.Size(60, 27)
        Me.lblMirror.TabIndex = 0
        Me.lblMirror.Text = "投屏"
        Me.lblMirror.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIme
        '
        Me.btnIme.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnIme.BackColor = System.Drawing.Color.Transparent
        Me.btnIme.ColorFill = System.Drawing.Color.Transparent
        Me.btnIme.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnIme.ColorStroke = System.Drawing.Color.Transparent
        Me.btnIme.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnIme.ColorTextHover = System.Drawing.Color.Empty
        Me.btnIme.ColorTextPress = System.Drawing.Color.Empty
        Me.btnIme.FillOpacity = 0.0!
        Me.btnIme.Location = New System.Drawing.Point(38, 28)
        Me.btnIme.Name = "btnIme"
        Me.btnIme.Padding = New System.Windows.Forms.Padding(3)
        Me.btnIme.Size = New System.Drawing.Size(63, 73)
        Me.btnIme.StrokeOpacity = 0.0!
        Me.btnIme.TabIndex = 2
        '
        'btnCamera
        '
        Me.btnCamera.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCamera.BackColor = System.Drawing.Color.Transparent
        Me.btnCamera.ColorFill = System.Drawing.Color.Transparent
        Me.btnCamera.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnCamera.ColorStroke = System.Drawing.Color.Transparent
        Me.btnCamera.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnCamera.ColorTextHover = System.Drawing.Color.Empty
        Me.btnCamera.ColorTextPress = System.Drawing.Color.Empty
        Me.btnCamera.FillOpacity = 0.0!
        Me.btnCamera.Location = New System.Drawing.Point(154, 153)
        Me.btnCamera.Name = "btnCamera"
        Me.btnCamera.Padding = New System.Windows.Forms.Padding(3)
        Me.btnCamera.Size = New System.Drawing.Size(92, 83)
        Me.btnCamera.StrokeOpacity = 0.0!
        Me.btnCamera.TabIndex = 4
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.btnCamera)
        Me.pnlMain.Controls.Add(Me.btnIme)
        Me.pnlMain.Controls.Add(Me.lblScreenshot)
        Me.pnlMain.Controls.Add(Me.lblCamera)
        Me.pnlMain.Controls.Add(Me.picScreenshot)
        Me.pnlMain.Controls.Add(Me.picCamera)
        Me.pnlMain.Controls.Add(Me.btnScreenShot)
        Me.pnlMain.Controls.Add(Me.btnMirror)
        Me.pnlMain.Controls.Add(Me.lblMirror)
        Me.pnlMain.Controls.Add(Me.picIme)
        Me.pnlMain.Controls.Add(Me.lblIme)
        Me.pnlMain.Controls.Add(Me.picMirror)
        Me.pnlMain.Location = New System.Drawing.Point(0, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(244, 244)
        Me.pnlMain.TabIndex = 5
        '
        'btnMirror
        '
        Me.btnMirror.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMirror.BackColor = System.Drawing.Color.Transparent
        Me.btnMirror.ColorFill = System.Drawing.Color.Transparent
        Me.btnMirror.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnMirror.ColorStroke = System.Drawing.Color.Transparent
        Me.btnMirror.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnMirror.ColorTextHover = System.Drawing.Color.Empty
        Me.btnMirror.ColorTextPress = System.Drawing.Color.Empty
        Me.btnMirror.FillOpacity = 0.0!
        Me.btnMirror.Location = New System.Drawing.Point(162, 28)
        Me.btnMirror.Name = "btnMirror"
        Me.btnMirror.Padding = New System.Windows.Forms.Padding(3)
        Me.btnMirror.Size = New System.Drawing.Size(63, 73)
        Me.btnMirror.StrokeOpacity = 0.0!
        Me.btnMirror.TabIndex = 3
        '
        'btnScreenShot
        '
        Me.btnScreenShot.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnScreenShot.BackColor = System.Drawing.Color.Transparent
        Me.btnScreenShot.ColorFill = System.Drawing.Color.Transparent
        Me.btnScreenShot.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnScreenShot.ColorStroke = System.Drawing.Color.Transparent
        Me.btnScreenShot.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnScreenShot.ColorTextHover = System.Drawing.Color.Empty
        Me.btnScreenShot.ColorTextPress = System.Drawing.Color.Empty
        Me.btnScreenShot.FillOpacity = 0.0!
        Me.btnScreenShot.Location = New System.Drawing.Point(44, 153)
        Me.btnScreenShot.Name = "btnScreenShot"
        Me.btnScreenShot.Padding = New System.Windows.Forms.Padding(3)
        Me.btnScreenShot.Size = New System.Drawing.Size(80, 83)
        Me.btnScreenShot.StrokeOpacity = 0.0!
        Me.btnScreenShot.TabIndex = 5
        '
        'picCamera
        '
        Me.picCamera.Location = New System.Drawing.Point(167, 161)
        Me.picCamera.Name = "picCamera"
        Me.picCamera.Size = New System.Drawing.Size(62, 70)
        Me.picCamera.TabIndex = 7
        Me.picCamera.TabStop = False
        '
        'picScreenshot
        '
        Me.picScreenshot.Location = New System.Drawing.Point(53, 159)
        Me.picScreenshot.Name = "picScreenshot"
        Me.picScreenshot.Size = New System.Drawing.Size(62, 70)
        Me.picScreenshot.TabIndex = 6
        Me.picScreenshot.TabStop = False
        '
        'lblCamera
        '
        Me.lblCamera.Font = New System.Drawing.Font("Microsoft YaHei", 11.0!)
        Me.lblCamera.Location = New System.Drawing.Point(167, 243)
        Me.lblCamera.Name = "lblCamera"
        Me.lblCamera.Size = New System.Drawing.Size(60, 27)
        Me.lblCamera.TabIndex = 0
        Me.lblCamera.Text = "摄像头"
        Me.lblCamera.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScreenshot
        '
        Me.lblScreenshot.Font = New System.Drawing.Font("Microsoft YaHei", 11.0!)
        Me.lblScreenshot.Location = New System.Drawing.Point(49, 241)
        Me.lblScreenshot.Name = "lblScreenshot"
        Me.lblScreenshot.Size = New System.Drawing.Size(70, 27)
        Me.lblScreenshot.TabIndex = 0
        Me.lblScreenshot.Text = "截屏"
        Me.lblScreenshot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTitle
        '
        Me.pnlTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTitle.BackColor = System.Drawing.Color.Transparent
        Me.pnlTitle.Controls.Add(Me.btnMore)
        Me.pnlTitle.Controls.Add(Me.btnEdit)
        Me.pnlTitle.Controls.Add(Me.btnTitle)
        Me.pnlTitle.Location = New System.Drawing.Point(0, 246)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTitle.Size = New System.Drawing.Size(246, 40)
        Me.pnlTitle.TabIndex = 6
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlControls.BackColor = System.Drawing.Color.Transparent
        Me.pnlControls.Controls.Add(Me.pnlExpired)
        Me.pnlControls.Controls.Add(Me.pnlTitle)
        Me.pnlControls.Controls.Add(Me.pnlMain)
        Me.pnlControls.Location = New System.Drawing.Point(2, 0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(244, 285)
        Me.pnlControls.TabIndex = 7
        '
        'pnlExpired
        '
        Me.pnlExpired.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlExpired.BackColor = System.Drawing.Color.Transparent
        Me.pnlExpired.Controls.Add(Me.lblExpire)
        Me.pnlExpired.Controls.Add(Me.picExpiredWarnning)
        Me.pnlExpired.Location = New System.Drawing.Point(0, 207)
        Me.pnlExpired.Name = "pnlExpired"
        Me.pnlExpired.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlExpired.Size = New System.Drawing.Size(245, 40)
        Me.pnlExpired.TabIndex = 14
        Me.pnlExpired.Visible = False
        '
        'lblExpire
        '
        Me.lblExpire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblExpire.AutoEllipsis = True
        Me.lblExpire.BackColor = System.Drawing.Color.Transparent
        Me.lblExpire.Font = New System.Drawing.Font("Microsoft YaHei", 9.5!)
        Me.lblExpire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.lblExpire.Location = New System.Drawing.Point(35, 13)
        Me.lblExpire.Name = "lblExpire"
        Me.lblExpire.Padding = New System.Windows.Forms.Padding(3)
        Me.lblExpire.Size = New System.Drawing.Size(206, 20)
        Me.lblExpire.TabIndex = 1
        Me.lblExpire.Text = "设备已过期会导致，无法投放到设备上。"
        '
        'picExpiredWarnning
        '
        Me.picExpiredWarnning.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.picExpiredWarnning.BackColor = System.Drawing.Color.Transparent
        Me.picExpiredWarnning.BackgroundImage = Global.AirClient.My.Resources.Resources.mirroradddeviceubuntu_warnning
        Me.picExpiredWarnning.ColorStroke = System.Drawing.Color.Empty
        Me.picExpiredWarnning.Location = New System.Drawing.Point(9, 13)
        Me.picExpiredWarnning.Name = "picExpiredWarnning"
        Me.picExpiredWarnning.Size = New System.Drawing.Size(20, 20)
        Me.picExpiredWarnning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picExpiredWarnning.StrokeOpacity = 0.0!
        Me.picExpiredWarnning.TabIndex = 0
        '
        'btnMore
        '
        Me.btnMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMore.BackColor = System.Drawing.Color.Transparent
        Me.btnMore.BackgroundImage = Global.AirClient.My.Resources.Resources.icon_manage_device
        Me.btnMore.ColorFill = System.Drawing.Color.Transparent
        Me.btnMore.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnMore.ColorStroke = System.Drawing.Color.Transparent
        Me.btnMore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMore.FillOpacity = 0.0!
        Me.btnMore.Location = New System.Drawing.Point(210, 7)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Size = New System.Drawing.Size(29, 29)
        Me.btnMore.StrokeOpacity = 0.0!
        Me.btnMore.TabIndex = 91
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnEdit.BackgroundImage = Global.AirClient.My.Resources.Resources.dra_rename_device
        Me.btnEdit.ColorFill = System.Drawing.Color.Transparent
        Me.btnEdit.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnEdit.ColorStroke = System.Drawing.Color.Transparent
        Me.btnEdit.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnEdit.ColorTextHover = System.Drawing.Color.Empty
        Me.btnEdit.ColorTextPress = System.Drawing.Color.Empty
        Me.btnEdit.FillOpacity = 0.0!
        Me.btnEdit.Location = New System.Drawing.Point(185, 7)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(29, 29)
        Me.btnEdit.StrokeOpacity = 0.0!
        Me.btnEdit.TabIndex = 90
        '
        'btnTitle
        '
        Me.btnTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTitle.BackColor = System.Drawing.Color.Transparent
        Me.btnTitle.ColorFill = System.Drawing.Color.Transparent
        Me.btnTitle.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnTitle.ColorStroke = System.Drawing.Color.Transparent
        Me.btnTitle.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnTitle.ColorTextHover = System.Drawing.Color.Empty
        Me.btnTitle.ColorTextPress = System.Drawing.Color.Empty
        Me.btnTitle.CustomColorText = True
        Me.btnTitle.FillOpacity = 0.0!
        Me.btnTitle.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.btnTitle.Location = New System.Drawing.Point(69, 8)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(110, 25)
        Me.btnTitle.StrokeOpacity = 0.0!
        Me.btnTitle.TabIndex = 89
        Me.btnTitle.Text = "airdroid"
        Me.btnTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucImeMirrorSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlControls)
        Me.Name = "ucImeMirrorSelect"
        Me.Size = New System.Drawing.Size(234, 285)
        CType(Me.picIme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMirror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.picCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScreenshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.pnlExpired.ResumeLayout(False)
        CType(Me.picExpiredWarnning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picIme As PictureBox
    Friend WithEvents picMirror As PictureBox
    Friend WithEvents lblIme As Label
    Friend WithEvents lblMirror As Label
    Friend WithEvents btnIme As quameVik.Components.tbButton
    Friend WithEvents btnCamera As quameVik.Components.tbButton
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnMirror As quameVik.Components.tbButton
    Friend WithEvents btnScreenShot As quameVik.Components.tbButton
    Friend WithEvents picCamera As PictureBox
    Friend WithEvents picScreenshot As PictureBox
    Friend WithEvents lblCamera As Label
    Friend WithEvents lblScreenshot As Label
    Friend WithEvents pnlTitle As quameVik.Components.tbPanel
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents pnlExpired As quameVik.Components.tbPanel
    Friend WithEvents lblExpire As Label
    Friend WithEvents picExpiredWarnning As quameVik.Components.tbPictureBox
    Friend WithEvents btnMore As quameVik.CoreModule.skButton
    Friend WithEvents btnEdit As quameVik.CoreModule.skButton
    Friend WithEvents btnTitle As quameVik.CoreModule.skButton
End Class
