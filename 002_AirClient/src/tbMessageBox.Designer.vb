Partial Class tbMessageBox
    Inherits frmPngBase

    Private Sub InitializeComponent()
        Me.btnClose = New quameVik.Components.tbButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.lnkLink = New System.Windows.Forms.LinkLabel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = Me.IMGClose
        Me.btnClose.Location = New System.Drawing.Point(328, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(28, 24)
        Me.btnClose.TabStop = False
        AddHandler Me.btnClose.Click, AddressOf Me.CloseButton_Click
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(20, 48)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'lblMessage
        '
        Me.lblMessage.Name = "lblMessage"
        '
        'picImage
        '
        Me.picImage.Name = "picImage"
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        '
        'lnkLink
        '
        Me.lnkLink.AutoSize = True
        Me.lnkLink.Name = "lnkLink"
        AddHandler Me.lnkLink.LinkClicked, AddressOf Me.LinkLabel_LinkClicked
        '
        'pnlButtons
        '
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(360, 56)
        AddHandler Me.pnlButtons.SizeChanged, AddressOf Me.buttonRegionSizeChange
        '
        'tbMessageBox
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(360, 160)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.picImage)
        Me.Controls.Add(Me.lnkLink)
        Me.Controls.Add(Me.pnlButtons)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tbMessageBox"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnClose As quameVik.Components.tbButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents lnkLink As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

End Class
