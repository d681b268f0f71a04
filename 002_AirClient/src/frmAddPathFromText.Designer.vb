<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPathFromText
    Inherits AirClient.frmAirBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 如果未引用 Visual Studio 设计器，则以下过程是必需的
    '可使用 Visual Studio 设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddPathFromText))
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.lblAddFileTitle = New System.Windows.Forms.Label()
        Me.picTopSeperator = New System.Windows.Forms.PictureBox()
        Me.TbPanel1 = New quameVik.Components.tbPanel()
        Me.chkIsDir = New quameVik.Components.tbCheckBox()
        Me.rdbCurrent = New quameVik.Components.tbRadioButton()
        Me.rdbRecursive = New quameVik.Components.tbRadioButton()
        Me.picBottomSeparator = New System.Windows.Forms.PictureBox()
        Me.btnFromTask = New quameVik.Components.tbButton()
        Me.btnFromDevice = New quameVik.Components.tbButton()
        Me.btnOK = New quameVik.Components.tbButton()
        Me.btnCancel = New quameVik.Components.tbButton()
        Me.lblButtom = New System.Windows.Forms.Label()
        Me.txtPath = New AirClient.tbTextBoxEx()
        Me.lblSystemFile = New System.Windows.Forms.Label()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPanel1.SuspendLayout()
        CType(Me.picBottomSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.Color.Transparent
        Me.picTitle.Image = Global.AirClient.My.Resources.Resources.promptdialog_title_bg
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(408, 47)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AAToolTip.SetSuperTip(Me.picTitle, Nothing)
        Me.picTitle.TabIndex = 23
        Me.picTitle.TabStop = False
        '
        'lblAddFileTitle
        '
        Me.lblAddFileTitle.AutoSize = True
        Me.lblAddFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAddFileTitle.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.lblAddFileTitle.Location = New System.Drawing.Point(52, 9)
        Me.lblAddFileTitle.Name = "lblAddFileTitle"
        Me.lblAddFileTitle.Size = New System.Drawing.Size(88, 24)
        Me.lblAddFileTitle.TabIndex = 24
        Me.lblAddFileTitle.Text = "Add file"
        Me.AAToolTip.SetSuperTip(Me.lblAddFileTitle, Nothing)
        '
        'picTopSeperator
        '
        Me.picTopSeperator.Location = New System.Drawing.Point(0, 45)
        Me.picTopSeperator.Name = "picTopSeperator"
        Me.picTopSeperator.Size = New System.Drawing.Size(408, 2)
        Me.picTopSeperator.TabIndex = 25
        Me.picTopSeperator.TabStop = False
        Me.AAToolTip.SetSuperTip(Me.picTopSeperator, Nothing)
        '
        'TbPanel1
        '
        Me.TbPanel1.Controls.Add(Me.chkIsDir)
        Me.TbPanel1.Controls.Add(Me.rdbCurrent)
        Me.TbPanel1.Controls.Add(Me.rdbRecursive)
        Me.TbPanel1.Location = New System.Drawing.Point(52, 80)
        Me.TbPanel1.Name = "TbPanel1"
        Me.TbPanel1.Size = New System.Drawing.Size(344, 55)
        Me.TbPanel1.TabIndex = 28
        Me.AAToolTip.SetSuperTip(Me.TbPanel1, Nothing)
        '
        'chkIsDir
        '
        Me.chkIsDir.Checked = True
        Me.chkIsDir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsDir.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.chkIsDir.Location = New System.Drawing.Point(10, 7)
        Me.chkIsDir.MaximumSize = New System.Drawing.Size(340, 32)
        Me.chkIsDir.MinimumSize = New System.Drawing.Size(116, 32)
        Me.chkIsDir.Name = "chkIsDir"
        Me.chkIsDir.Size = New System.Drawing.Size(141, 32)
        Me.chkIsDir.State = quameVik.Components.CheckStates.Checked
        Me.chkIsDir.TabIndex = 4
        Me.chkIsDir.Text = "Is Folder"
        Me.chkIsDir.Theme = quameVik.Components.CheckTheme.BlueCheck
        Me.AAToolTip.SetSuperTip(Me.chkIsDir, Nothing)
        Me.chkIsDir.UseVisualStyleBackColor = True
        '
        'rdbCurrent
        '
        Me.rdbCurrent.Checked = True
        Me.rdbCurrent.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.rdbCurrent.Location = New System.Drawing.Point(10, 10)
        Me.rdbCurrent.MaximumSize = New System.Drawing.Size(340, 32)
        Me.rdbCurrent.MinimumSize = New System.Drawing.Size(116, 32)
        Me.rdbCurrent.Name = "rdbCurrent"
        Me.rdbCurrent.Size = New System.Drawing.Size(141, 32)
        Me.rdbCurrent.State = quameVik.Components.RadioStates.Checked
        Me.rdbCurrent.TabIndex = 3
        Me.rdbCurrent.Text = "Only Current"
        Me.AAToolTip.SetSuperTip(Me.rdbCurrent, Nothing)
        Me.rdbCurrent.UseVisualStyleBackColor = True
        '
        'rdbRecursive
        '
        Me.rdbRecursive.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.rdbRecursive.Location = New System.Drawing.Point(178, 10)
        Me.rdbRecursive.MaximumSize = New System.Drawing.Size(340, 32)
        Me.rdbRecursive.MinimumSize = New System.Drawing.Size(116, 32)
        Me.rdbRecursive.Name = "rdbRecursive"
        Me.rdbRecursive.Size = New System.Drawing.Size(155, 32)
        Me.rdbRecursive.State = quameVik.Components.RadioStates.Normal
        Me.rdbRecursive.TabIndex = 2
        Me.rdbRecursive.Text = "Recursive"
        Me.AAToolTip.SetSuperTip(Me.rdbRecursive, Nothing)
        Me.rdbRecursive.UseVisualStyleBackColor = True
        '
        'picBottomSeparator
        '
        Me.picBottomSeparator.Location = New System.Drawing.Point(0, 156)
        Me.picBottomSeparator.Name = "picBottomSeparator"
        Me.picBottomSeparator.Size = New System.Drawing.Size(408, 1)
        Me.picBottomSeparator.TabIndex = 27
        Me.picBottomSeparator.TabStop = False
        Me.AAToolTip.SetSuperTip(Me.picBottomSeparator, Nothing)
        '
        'btnFromTask
        '
        Me.btnFromTask.BackColor = System.Drawing.Color.Transparent
        Me.btnFromTask.BorderColorMouseClick = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnFromTask.BorderColorMouseHover = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnFromTask.ButtonMouseClickImage = Global.AirClient.My.Resources.Resources.btn_bg_default_gray_hover
        Me.btnFromTask.ButtonMouseHoverImage = Global.AirClient.My.Resources.Resources.btn_bg_default_edit_hover
        Me.btnFromTask.ButtonNormalImage = Nothing
        Me.btnFromTask.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.btnFromTask.Location = New System.Drawing.Point(31, 168)
        Me.btnFromTask.MouseClickColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(5, Byte), Integer))
        Me.btnFromTask.MouseHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnFromTask.Name = "btnFromTask"
        Me.btnFromTask.Size = New System.Drawing.Size(110, 40)
        Me.btnFromTask.TabIndex = 29
        Me.btnFromTask.Text = "From Task"
        Me.btnFromTask.TextColor = System.Drawing.Color.Black
        Me.btnFromTask.TextColorMouseClick = System.Drawing.Color.Black
        Me.AAToolTip.SetSuperTip(Me.btnFromTask, Nothing)
        '
        'btnFromDevice
        '
        Me.btnFromDevice.BackColor = System.Drawing.Color.Transparent
        Me.btnFromDevice.BorderColorMouseClick = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnFromDevice.BorderColorMouseHover = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnFromDevice.ButtonMouseClickImage = Global.AirClient.My.Resources.Resources.btn_bg_default_gray_hover
        Me.btnFromDevice.ButtonMouseHoverImage = Global.AirClient.My.Resources.Resources.btn_bg_default_edit_hover
        Me.btnFromDevice.ButtonNormalImage = Nothing
        Me.btnFromDevice.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.btnFromDevice.Location = New System.Drawing.Point(147, 168)
        Me.btnFromDevice.MouseClickColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(5, Byte), Integer))
        Me.btnFromDevice.MouseHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnFromDevice.Name = "btnFromDevice"
        Me.btnFromDevice.Size = New System.Drawing.Size(113, 40)
        Me.btnFromDevice.TabIndex = 30
        Me.btnFromDevice.Text = "From Device"
        Me.btnFromDevice.TextColor = System.Drawing.Color.Black
        Me.btnFromDevice.TextColorMouseClick = System.Drawing.Color.Black
        Me.AAToolTip.SetSuperTip(Me.btnFromDevice, Nothing)
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BorderColorMouseClick = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnOK.BorderColorMouseHover = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnOK.ButtonMouseClickImage = Global.AirClient.My.Resources.Resources.btn_bg_default_blue_selected
        Me.btnOK.ButtonMouseHoverImage = Global.AirClient.My.Resources.Resources.btn_bg_default_blue_hover
        Me.btnOK.ButtonNormalImage = Global.AirClient.My.Resources.Resources.btn_bg_default_blue_nomal
        Me.btnOK.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.btnOK.Location = New System.Drawing.Point(266, 168)
        Me.btnOK.MouseClickColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(5, Byte), Integer))
        Me.btnOK.MouseHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(111, 40)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.TextColor = System.Drawing.Color.White
        Me.btnOK.TextColorMouseClick = System.Drawing.Color.White
        Me.AAToolTip.SetSuperTip(Me.btnOK, Nothing)
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BorderColorMouseClick = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnCancel.BorderColorMouseHover = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnCancel.ButtonMouseClickImage = Global.AirClient.My.Resources.Resources.btn_bg_default_gray_hover
        Me.btnCancel.ButtonMouseHoverImage = Global.AirClient.My.Resources.Resources.btn_bg_default_gray_hover
        Me.btnCancel.ButtonNormalImage = Nothing
        Me.btnCancel.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.btnCancel.Location = New System.Drawing.Point(385, 168)
        Me.btnCancel.MouseClickColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(5, Byte), Integer))
        Me.btnCancel.MouseHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(111, 40)
        Me.btnCancel.TabIndex = 31
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextColor = System.Drawing.Color.Black
        Me.btnCancel.TextColorMouseClick = System.Drawing.Color.Black
        Me.AAToolTip.SetSuperTip(Me.btnCancel, Nothing)
        '
        'lblButtom
        '
        Me.lblButtom.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblButtom.Location = New System.Drawing.Point(0, 156)
        Me.lblButtom.Name = "lblButtom"
        Me.lblButtom.Size = New System.Drawing.Size(408, 80)
        Me.lblButtom.TabIndex = 32
        Me.AAToolTip.SetSuperTip(Me.lblButtom, Nothing)
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.Color.White
        Me.txtPath.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.txtPath.ForeColor = System.Drawing.Color.Black
        Me.txtPath.Location = New System.Drawing.Point(50, 60)
        Me.txtPath.MaximumSize = New System.Drawing.Size(350, 32)
        Me.txtPath.MinimumSize = New System.Drawing.Size(350, 32)
        Me.txtPath.Multiline = True
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(350, 32)
        Me.txtPath.TabIndex = 33
        Me.txtPath.TabStop = False
        Me.txtPath.ThemeStyle = AirClient.AAThemeStyle.Light
        Me.txtPath.WaterMarkForeColor = System.Drawing.Color.DarkGray
        '
        'lblSystemFile
        '
        Me.lblSystemFile.AutoSize = True
        Me.lblSystemFile.BackColor = System.Drawing.Color.Transparent
        Me.lblSystemFile.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.lblSystemFile.Location = New System.Drawing.Point(48, 35)
        Me.lblSystemFile.Name = "lblSystemFile"
        Me.lblSystemFile.Size = New System.Drawing.Size(61, 19)
        Me.lblSystemFile.TabIndex = 34
        Me.lblSystemFile.Text = "Effect On"
        '
        'frmAddPathFromText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 216)
        Me.Controls.Add(Me.lblSystemFile)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFromDevice)
        Me.Controls.Add(Me.btnFromTask)
        Me.Controls.Add(Me.TbPanel1)
        Me.Controls.Add(Me.picBottomSeparator)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.picTopSeperator)
        Me.Controls.Add(Me.lblAddFileTitle)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.lblButtom)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddPathFromText"
        Me.Text = "Add file"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPanel1.ResumeLayout(False)
        CType(Me.picBottomSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents lblAddFileTitle As System.Windows.Forms.Label
    Friend WithEvents picTopSeperator As System.Windows.Forms.PictureBox
    Friend WithEvents TbPanel1 As quameVik.Components.tbPanel
    Friend WithEvents chkIsDir As quameVik.Components.tbCheckBox
    Friend WithEvents rdbCurrent As quameVik.Components.tbRadioButton
    Friend WithEvents rdbRecursive As quameVik.Components.tbRadioButton
    Friend WithEvents picBottomSeparator As System.Windows.Forms.PictureBox
    Friend WithEvents btnFromTask As quameVik.Components.tbButton
    Friend WithEvents btnFromDevice As quameVik.Components.tbButton
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents lblButtom As System.Windows.Forms.Label
    Friend WithEvents txtPath As tbTextBoxEx
    Friend WithEvents lblSystemFile As System.Windows.Forms.Label
End Class
