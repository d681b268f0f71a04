<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPushDeleteConfirm
    Inherits AirClient.frmFilePushBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlMain = New quameVik.Components.tbPanel()
        Me.lblTitle = New System.Windows.Forms.LinkLabel()
        Me.lblInfo = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New quameVik.Components.tbButton()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.btnOK = New quameVik.Components.tbButton()
        Me.pnlTitle = New quameVik.Components.tbPanel()
        Me.lblFilesToDelete = New System.Windows.Forms.Label()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.pnlUploading = New quameVik.Components.tbPanel()
        Me.lblFileCount = New System.Windows.Forms.Label()
        Me.picSeperator = New System.Windows.Forms.PictureBox()
        Me.pnlMain.SuspendLayout()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitle.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUploading.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.BorderColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.pnlMain.BorderThickness = 2!
        Me.pnlMain.Controls.Add(Me.lblTitle)
        Me.pnlMain.Controls.Add(Me.lblInfo)
        Me.pnlMain.Controls.Add(Me.btnCancel)
        Me.pnlMain.Controls.Add(Me.picMain)
        Me.pnlMain.Controls.Add(Me.btnOK)
        Me.pnlMain.Controls.Add(Me.pnlTitle)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(431, 203)
        Me.pnlMain.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.ActiveLinkColor = System.Drawing.Color.DodgerBlue
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTitle.LinkColor = System.Drawing.Color.DodgerBlue
        Me.lblTitle.Location = New System.Drawing.Point(92, 30)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(313, 17)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'lblInfo
        '
        Me.lblInfo.ActiveLinkColor = System.Drawing.Color.DodgerBlue
        Me.lblInfo.AutoEllipsis = True
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblInfo.LinkColor = System.Drawing.Color.DodgerBlue
        Me.lblInfo.Location = New System.Drawing.Point(91, 58)
        Me.lblInfo.MaximumSize = New System.Drawing.Size(307, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(307, 18)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BorderColor = System.Drawing.Color.Gray
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCancel.IsOnMouseDown = False
        Me.btnCancel.Location = New System.Drawing.Point(220, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.OnMouseDownBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.OnMouseDownColor = System.Drawing.Color.Black
        Me.btnCancel.OnMouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnCancel.OnMouseOverColor = System.Drawing.Color.Black
        Me.btnCancel.Radius = 3
        Me.btnCancel.Size = New System.Drawing.Size(131, 28)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'picMain
        '
        Me.picMain.Image = Global.AirClient.My.Resources.ResImages.transfer
        Me.picMain.Location = New System.Drawing.Point(24, 35)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(48, 48)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMain.TabIndex = 3
        Me.picMain.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnOK.BorderColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.IsOnMouseDown = False
        Me.btnOK.Location = New System.Drawing.Point(362, 137)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.OnMouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnOK.OnMouseDownColor = System.Drawing.Color.White
        Me.btnOK.OnMouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnOK.OnMouseOverColor = System.Drawing.Color.White
        Me.btnOK.Radius = 3
        Me.btnOK.Size = New System.Drawing.Size(50, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.pnlTitle.Controls.Add(Me.lblFilesToDelete)
        Me.pnlTitle.Controls.Add(Me.picTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(431, 26)
        Me.pnlTitle.TabIndex = 10
        '
        'lblFilesToDelete
        '
        Me.lblFilesToDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFilesToDelete.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblFilesToDelete.Location = New System.Drawing.Point(23, 0)
        Me.lblFilesToDelete.Name = "lblFilesToDelete"
        Me.lblFilesToDelete.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblFilesToDelete.Size = New System.Drawing.Size(408, 26)
        Me.lblFilesToDelete.TabIndex = 0
        Me.lblFilesToDelete.Text = "Files to be deleted"
        Me.lblFilesToDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.picTitle.Image = Global.AirClient.My.Resources.ResImages.files
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(23, 26)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picTitle.TabIndex = 5
        Me.picTitle.TabStop = False
        '
        'pnlUploading
        '
        Me.pnlUploading.BackColor = System.Drawing.Color.White
        Me.pnlUploading.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.pnlUploading.Controls.Add(Me.lblFileCount)
        Me.pnlUploading.Controls.Add(Me.picSeperator)
        Me.pnlUploading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUploading.Location = New System.Drawing.Point(0, 0)
        Me.pnlUploading.Name = "pnlUploading"
        Me.pnlUploading.Size = New System.Drawing.Size(431, 203)
        Me.pnlUploading.TabIndex = 3
        Me.pnlUploading.Visible = False
        '
        'lblFileCount
        '
        Me.lblFileCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileCount.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblFileCount.Location = New System.Drawing.Point(60, 149)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(312, 33)
        Me.lblFileCount.TabIndex = 9
        Me.lblFileCount.Text = "Loading 1 of 42 files."
        Me.lblFileCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picSeperator
        '
        Me.picSeperator.BackColor = System.Drawing.Color.Gainsboro
        Me.picSeperator.Location = New System.Drawing.Point(3, 128)
        Me.picSeperator.Name = "picSeperator"
        Me.picSeperator.Size = New System.Drawing.Size(425, 1)
        Me.picSeperator.TabIndex = 8
        Me.picSeperator.TabStop = False
        '
        'frmPushDeleteConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 203)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlUploading)
        Me.Name = "frmPushDeleteConfirm"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUploading.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents lblTitle As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents pnlTitle As quameVik.Components.tbPanel
    Friend WithEvents lblFilesToDelete As System.Windows.Forms.Label
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents pnlUploading As quameVik.Components.tbPanel
    Friend WithEvents lblFileCount As System.Windows.Forms.Label
    Friend WithEvents picSeperator As System.Windows.Forms.PictureBox
End Class
