<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdvertisement
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New quameVik.Components.tbPanel()
        Me.tmrSwitch = New System.Windows.Forms.Timer(Me.components)
        Me.btnPre = New quameVik.Components.tbButton()
        Me.btnNext = New quameVik.Components.tbButton()
        Me.tmrMouseLocation = New System.Windows.Forms.Timer(Me.components)
        Me.picMain = New quameVik.Components.tbPictureBox()
        Me.pnlAd = New quameVik.Components.tbPanel()
        Me.lnkTitle = New System.Windows.Forms.LinkLabel()
        Me.lnkTip = New System.Windows.Forms.LinkLabel()
        Me.pnlDot = New quameVik.Components.tbPanel()
        Me.picDown = New quameVik.Components.tbAnimatePictureBox()
        Me.lnkHowToUse = New System.Windows.Forms.LinkLabel()
        Me.picDownload = New System.Windows.Forms.PictureBox()
        Me.picQRCode = New System.Windows.Forms.PictureBox()
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.lnkDownload = New System.Windows.Forms.LinkLabel()
        Me.lnkQRCode = New System.Windows.Forms.LinkLabel()
        Me.lnkCopy = New System.Windows.Forms.LinkLabel()
        Me.pnlQrCode = New quameVik.Components.tbPanel()
        Me.picBigQR = New quameVik.Components.tbPictureBox()
        Me.pnlMain.SuspendLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAd.SuspendLayout()
        CType(Me.picDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQrCode.SuspendLayout()
        CType(Me.picBigQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.btnPre)
        Me.pnlMain.Controls.Add(Me.btnNext)
        Me.pnlMain.Controls.Add(Me.picMain)
        Me.pnlMain.Controls.Add(Me.pnlAd)
        Me.pnlMain.Controls.Add(Me.pnlDot)
        Me.pnlMain.Location = New System.Drawing.Point(455, 1)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Radius = 12
        Me.pnlMain.Size = New System.Drawing.Size(378, 290)
        Me.pnlMain.TabIndex = 0
        '
        'tmrSwitch
        '
        Me.tmrSwitch.Enabled = True
        Me.tmrSwitch.Interval = 8000
        '
        'btnPre
        '
        Me.btnPre.BackColor = System.Drawing.Color.Transparent
        Me.btnPre.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnPre.DisabledImage = Nothing
        Me.btnPre.DrawBorder = False
        Me.btnPre.Location = New System.Drawing.Point(5, 165)
        Me.btnPre.Name = "btnPre"
        Me.btnPre.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.btnPre.Size = New System.Drawing.Size(30, 30)
        Me.btnPre.State = quameVik.Components.tbButton.StateType.Normal
        Me.btnPre.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnNext.DisabledImage = Nothing
        Me.btnNext.DrawBorder = False
        Me.btnNext.Location = New System.Drawing.Point(338, 165)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.btnNext.Size = New System.Drawing.Size(30, 30)
        Me.btnNext.State = quameVik.Components.tbButton.StateType.Normal
        Me.btnNext.TabIndex = 5
        '
        'tmrMouseLocation
        '
        Me.tmrMouseLocation.Enabled = True
        '
        'picMain
        '
        Me.picMain.BackColor = System.Drawing.Color.Transparent
        Me.picMain.Location = New System.Drawing.Point(0, 0)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(378, 112)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMain.TabIndex = 2
        Me.picMain.TabStop = False
        '
        'pnlAd
        '
        Me.pnlAd.BackColor = System.Drawing.Color.White
        Me.pnlAd.Controls.Add(Me.lnkTitle)
        Me.pnlAd.Controls.Add(Me.lnkTip)
        Me.pnlAd.Location = New System.Drawing.Point(0, 105)
        Me.pnlAd.Name = "pnlAd"
        Me.pnlAd.Radius = 0
        Me.pnlAd.Size = New System.Drawing.Size(378, 75)
        Me.pnlAd.TabIndex = 3
        '
        'lnkTitle
        '
        Me.lnkTitle.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkTitle.BackColor = System.Drawing.Color.Transparent
        Me.lnkTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkTitle.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkTitle.Location = New System.Drawing.Point(10, 3)
        Me.lnkTitle.Name = "lnkTitle"
        Me.lnkTitle.Size = New System.Drawing.Size(368, 24)
        Me.lnkTitle.TabIndex = 2
        Me.lnkTitle.TabStop = True
        Me.lnkTitle.Visible = False
        '
        'lnkTip
        '
        Me.lnkTip.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkTip.BackColor = System.Drawing.Color.Transparent
        Me.lnkTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.lnkTip.LinkColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.lnkTip.Location = New System.Drawing.Point(10, 34)
        Me.lnkTip.Name = "lnkTip"
        Me.lnkTip.Size = New System.Drawing.Size(353, 40)
        Me.lnkTip.TabIndex = 1
        Me.lnkTip.TabStop = True
        Me.lnkTip.Visible = False
        '
        'pnlDot
        '
        Me.pnlDot.BackColor = System.Drawing.Color.White
        Me.pnlDot.Location = New System.Drawing.Point(0, 179)
        Me.pnlDot.Name = "pnlDot"
        Me.pnlDot.Radius = 0
        Me.pnlDot.Size = New System.Drawing.Size(378, 14)
        Me.pnlDot.TabIndex = 0
        '
        'picDown
        '
        Me.picDown.AnimateImage = Nothing
        Me.picDown.BackColor = System.Drawing.Color.White
        Me.picDown.DisabledAnimateImage = Nothing
        Me.picDown.DisabledImage = Nothing
        Me.picDown.Image = Nothing
        Me.picDown.Location = New System.Drawing.Point(455, 1)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(378, 290)
        Me.picDown.TabIndex = 3
        Me.picDown.TabStop = False
        Me.picDown.Visible = False
        '
        'lnkHowToUse
        '
        Me.lnkHowToUse.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkHowToUse.BackColor = System.Drawing.Color.White
        Me.lnkHowToUse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkHowToUse.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkHowToUse.Location = New System.Drawing.Point(473, 40)
        Me.lnkHowToUse.Name = "lnkHowToUse"
        Me.lnkHowToUse.Size = New System.Drawing.Size(336, 40)
        Me.lnkHowToUse.TabIndex = 3
        Me.lnkHowToUse.TabStop = True
        Me.lnkHowToUse.Visible = False
        '
        'picDownload
        '
        Me.picDownload.BackColor = System.Drawing.Color.Transparent
        Me.picDownload.Image = Global.AirClient.My.Resources.Resources.ad_download
        Me.picDownload.Location = New System.Drawing.Point(473, 15)
        Me.picDownload.Name = "picDownload"
        Me.picDownload.Size = New System.Drawing.Size(20, 20)
        Me.picDownload.TabIndex = 4
        Me.picDownload.TabStop = False
        Me.picDownload.Visible = False
        '
        'picQRCode
        '
        Me.picQRCode.BackColor = System.Drawing.Color.Transparent
        Me.picQRCode.Image = Global.AirClient.My.Resources.Resources.ad_qrcode
        Me.picQRCode.Location = New System.Drawing.Point(535, 15)
        Me.picQRCode.Name = "picQRCode"
        Me.picQRCode.Size = New System.Drawing.Size(20, 20)
        Me.picQRCode.TabIndex = 5
        Me.picQRCode.TabStop = False
        Me.picQRCode.Visible = False
        '
        'picCopy
        '
        Me.picCopy.BackColor = System.Drawing.Color.Transparent
        Me.picCopy.Image = Global.AirClient.My.Resources.Resources.ad_copy
        Me.picCopy.Location = New System.Drawing.Point(626, 15)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(20, 20)
        Me.picCopy.TabIndex = 6
        Me.picCopy.TabStop = False
        Me.picCopy.Visible = False
        '
        'lnkDownload
        '
        Me.lnkDownload.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkDownload.BackColor = System.Drawing.Color.Transparent
        Me.lnkDownload.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkDownload.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkDownload.Location = New System.Drawing.Point(496, 15)
        Me.lnkDownload.Name = "lnkDownload"
        Me.lnkDownload.Size = New System.Drawing.Size(30, 20)
        Me.lnkDownload.TabIndex = 7
        Me.lnkDownload.TabStop = True
        Me.lnkDownload.Visible = False
        '
        'lnkQRCode
        '
        Me.lnkQRCode.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkQRCode.BackColor = System.Drawing.Color.Transparent
        Me.lnkQRCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkQRCode.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkQRCode.Location = New System.Drawing.Point(559, 15)
        Me.lnkQRCode.Name = "lnkQRCode"
        Me.lnkQRCode.Size = New System.Drawing.Size(44, 20)
        Me.lnkQRCode.TabIndex = 8
        Me.lnkQRCode.TabStop = True
        Me.lnkQRCode.Visible = False
        '
        'lnkCopy
        '
        Me.lnkCopy.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.lnkCopy.BackColor = System.Drawing.Color.Transparent
        Me.lnkCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkCopy.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lnkCopy.Location = New System.Drawing.Point(650, 15)
        Me.lnkCopy.Name = "lnkCopy"
        Me.lnkCopy.Size = New System.Drawing.Size(44, 20)
        Me.lnkCopy.TabIndex = 9
        Me.lnkCopy.TabStop = True
        Me.lnkCopy.Visible = False
        '
        'pnlQrCode
        '
        Me.pnlQrCode.BackColor = System.Drawing.Color.White
        Me.pnlQrCode.Controls.Add(Me.picBigQR)
        Me.pnlQrCode.Location = New System.Drawing.Point(589, 40)
        Me.pnlQrCode.Name = "pnlQrCode"
        Me.pnlQrCode.Radius = 0
        Me.pnlQrCode.Size = New System.Drawing.Size(210, 210)
        Me.pnlQrCode.TabIndex = 10
        Me.pnlQrCode.Visible = False
        '
        'picBigQR
        '
        Me.picBigQR.BackColor = System.Drawing.Color.Transparent
        Me.picBigQR.Location = New System.Drawing.Point(10, 10)
        Me.picBigQR.Name = "picBigQR"
        Me.picBigQR.Size = New System.Drawing.Size(190, 190)
        Me.picBigQR.TabIndex = 1
        Me.picBigQR.TabStop = False
        '
        'ucAdvertisement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlQrCode)
        Me.Controls.Add(Me.lnkCopy)
        Me.Controls.Add(Me.lnkQRCode)
        Me.Controls.Add(Me.lnkDownload)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picQRCode)
        Me.Controls.Add(Me.picDownload)
        Me.Controls.Add(Me.lnkHowToUse)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.picDown)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucAdvertisement"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAd.ResumeLayout(False)
        CType(Me.picDownload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQrCode.ResumeLayout(False)
        CType(Me.picBigQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents tmrSwitch As Timer
    Friend WithEvents btnPre As quameVik.Components.tbButton
    Friend WithEvents btnNext As quameVik.Components.tbButton
    Friend WithEvents tmrMouseLocation As Timer
    Friend WithEvents picMain As quameVik.Components.tbPictureBox
    Friend WithEvents pnlAd As quameVik.Components.tbPanel
    Friend WithEvents lnkTitle As LinkLabel
    Friend WithEvents lnkTip As LinkLabel
    Friend WithEvents pnlDot As quameVik.Components.tbPanel
    Friend WithEvents picDown As quameVik.Components.tbAnimatePictureBox
    Friend WithEvents lnkHowToUse As LinkLabel
    Friend WithEvents picDownload As PictureBox
    Friend WithEvents picQRCode As PictureBox
    Friend WithEvents picCopy As PictureBox
    Friend WithEvents lnkDownload As LinkLabel
    Friend WithEvents lnkQRCode As LinkLabel
    Friend WithEvents lnkCopy As LinkLabel
    Friend WithEvents pnlQrCode As quameVik.Components.tbPanel
    Friend WithEvents picBigQR As quameVik.Components.tbPictureBox
End Class
