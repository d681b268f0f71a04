Imports quameVik.Components

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPushFileTaskList
    Inherits AirClient.frmFilePushBase

    'Form 重写 Dispose，以清理组件列表。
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPushFileTaskList))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlTaskList = New quameVik.Components.tbPanel()
        Me.lblTitle = New quameVik.Components.tbLabel()
        Me.btnAddTask = New quameVik.Components.tbButton()
        Me.pnlTaskHost = New quameVik.Components.tbPanel()
        Me.pnlTaskTop = New quameVik.Components.tbPanel()
        Me.pnlTaskBottom = New quameVik.Components.tbPanel()
        Me.lblAddFileTitle = New System.Windows.Forms.Label()
        Me.picAddFileTitle = New System.Windows.Forms.PictureBox()
        Me.lblFileCount = New System.Windows.Forms.Label()
        Me.picOperation = New System.Windows.Forms.PictureBox()
        Me.ucPageControl = New AirClient.ucPageControl()
        Me.btnRefresh = New quameVik.Components.tbButton()
        Me.btnDeleteTask = New quameVik.Components.tbButton()
        Me.chkSelectAll = New quameVik.Components.tbCheckBox()
        Me.pnlTools = New quameVik.Components.tbPanel()
        Me.btnBack = New quameVik.Components.tbButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTaskList.SuspendLayout()
        Me.pnlTaskHost.SuspendLayout()
        Me.pnlTaskTop.SuspendLayout()
        Me.pnlTaskBottom.SuspendLayout()
        CType(Me.picAddFileTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOperation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(12, 245)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(783, 1)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'pnlTaskList
        '
        Me.pnlTaskList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTaskList.BorderBottom = 1
        Me.pnlTaskList.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.pnlTaskList.BorderLeft = 1
        Me.pnlTaskList.BorderRight = 1
        Me.pnlTaskList.BorderTop = 0
        Me.pnlTaskList.Controls.Add(Me.lblTitle)
        Me.pnlTaskList.Controls.Add(Me.btnAddTask)
        Me.pnlTaskList.Location = New System.Drawing.Point(0, 0)
        Me.pnlTaskList.Name = "pnlTaskList"
        Me.pnlTaskList.RoundCorner = True
        Me.pnlTaskList.RoundCornerRadius = 5
        Me.pnlTaskList.Size = New System.Drawing.Size(806, 245)
        Me.pnlTaskList.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(34, 17)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(740, 47)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddTask
        '
        Me.btnAddTask.BackColor = System.Drawing.Color.Transparent
        Me.btnAddTask.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnAddTask.ConerRadius = 3
        Me.btnAddTask.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddTask.FillHoverColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddTask.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.btnAddTask.Location = New System.Drawing.Point(34, 203)
        Me.btnAddTask.Name = "btnAddTask"
        Me.btnAddTask.Size = New System.Drawing.Size(92, 26)
        Me.btnAddTask.TabIndex = 1
        Me.btnAddTask.Text = "OK"
        '
        'pnlTaskHost
        '
        Me.pnlTaskHost.BackColor = System.Drawing.Color.Transparent
        Me.pnlTaskHost.BackSpacingX = 5
        Me.pnlTaskHost.BackSpacingY = 5
        Me.pnlTaskHost.BorderBottom = 1
        Me.pnlTaskHost.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.pnlTaskHost.BorderLeft = 0
        Me.pnlTaskHost.BorderRight = 0
        Me.pnlTaskHost.BorderTop = 1
        Me.pnlTaskHost.Controls.Add(Me.pnlTaskTop)
        Me.pnlTaskHost.Controls.Add(Me.pnlTaskBottom)
        Me.pnlTaskHost.Location = New System.Drawing.Point(13, 249)
        Me.pnlTaskHost.Name = "pnlTaskHost"
        Me.pnlTaskHost.Size = New System.Drawing.Size(781, 362)
        Me.pnlTaskHost.TabIndex = 2
        '
        'pnlTaskTop
        '
        Me.pnlTaskTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTaskTop.BackSpacingX = 5
        Me.pnlTaskTop.BackSpacingY = 5
        Me.pnlTaskTop.Location = New System.Drawing.Point(0, 1)
        Me.pnlTaskTop.Name = "pnlTaskTop"
        Me.pnlTaskTop.Size = New System.Drawing.Size(781, 331)
        Me.pnlTaskTop.TabIndex = 1
        '
        'pnlTaskBottom
        '
        Me.pnlTaskBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlTaskBottom.BorderBottom = 1
        Me.pnlTaskBottom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.pnlTaskBottom.BorderLeft = 1
        Me.pnlTaskBottom.BorderRight = 1
        Me.pnlTaskBottom.BorderTop = 1
        Me.pnlTaskBottom.Controls.Add(Me.lblAddFileTitle)
        Me.pnlTaskBottom.Controls.Add(Me.picAddFileTitle)
        Me.pnlTaskBottom.Controls.Add(Me.lblFileCount)
        Me.pnlTaskBottom.Controls.Add(Me.picOperation)
        Me.pnlTaskBottom.Controls.Add(Me.ucPageControl)
        Me.pnlTaskBottom.Location = New System.Drawing.Point(-1, 332)
        Me.pnlTaskBottom.Name = "pnlTaskBottom"
        Me.pnlTaskBottom.Size = New System.Drawing.Size(783, 30)
        Me.pnlTaskBottom.TabIndex = 0
        '
        'lblAddFileTitle
        '
        Me.lblAddFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAddFileTitle.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.lblAddFileTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblAddFileTitle.Location = New System.Drawing.Point(773, 1)
        Me.lblAddFileTitle.Name = "lblAddFileTitle"
        Me.lblAddFileTitle.Size = New System.Drawing.Size(1, 1)
        Me.lblAddFileTitle.TabIndex = 2
        Me.lblAddFileTitle.Text = "File Path:"
        '
        'picAddFileTitle
        '
        Me.picAddFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.picAddFileTitle.Location = New System.Drawing.Point(757, 3)
        Me.picAddFileTitle.Name = "picAddFileTitle"
        Me.picAddFileTitle.Size = New System.Drawing.Size(1, 1)
        Me.picAddFileTitle.TabIndex = 3
        Me.picAddFileTitle.TabStop = False
        '
        'lblFileCount
        '
        Me.lblFileCount.BackColor = System.Drawing.Color.Transparent
        Me.lblFileCount.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.lblFileCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblFileCount.Location = New System.Drawing.Point(756, 0)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(2, 1)
        Me.lblFileCount.TabIndex = 1
        Me.lblFileCount.Text = "File Path:"
        '
        'picOperation
        '
        Me.picOperation.BackColor = System.Drawing.Color.Transparent
        Me.picOperation.Location = New System.Drawing.Point(751, 1)
        Me.picOperation.Name = "picOperation"
        Me.picOperation.Size = New System.Drawing.Size(2, 2)
        Me.picOperation.TabIndex = 0
        Me.picOperation.TabStop = False
        '
        'ucPageControl
        '
        Me.ucPageControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucPageControl.CurrentPage = 0
        Me.ucPageControl.Location = New System.Drawing.Point(569, 0)
        Me.ucPageControl.Name = "ucPageControl"
        Me.ucPageControl.TotalPageCount = 0
        Me.ucPageControl.Size = New System.Drawing.Size(1, 1)
        Me.ucPageControl.TabIndex = 0
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnRefresh.ConerRadius = 3
        Me.btnRefresh.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRefresh.FillHoverColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRefresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnRefresh.Image = Global.AirClient.My.Resources.Resources.refresh
        Me.btnRefresh.Location = New System.Drawing.Point(330, 626)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(92, 26)
        Me.btnRefresh.TabIndex = 7
        '
        'btnDeleteTask
        '
        Me.btnDeleteTask.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteTask.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnDeleteTask.ConerRadius = 3
        Me.btnDeleteTask.Enabled = False
        Me.btnDeleteTask.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDeleteTask.FillHoverColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDeleteTask.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.btnDeleteTask.Location = New System.Drawing.Point(224, 626)
        Me.btnDeleteTask.Name = "btnDeleteTask"
        Me.btnDeleteTask.Size = New System.Drawing.Size(92, 26)
        Me.btnDeleteTask.TabIndex = 6
        Me.btnDeleteTask.Text = "Delete"
        '
        'chkSelectAll
        '
        Me.chkSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAll.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSelectAll.CheckedBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSelectAll.CornerRadius = 4
        Me.chkSelectAll.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSelectAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.chkSelectAll.Location = New System.Drawing.Point(14, -1)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(119, 29)
        Me.chkSelectAll.TabIndex = 3
        Me.chkSelectAll.Text = "     Select All"
        Me.chkSelectAll.TextIndent = 9
        Me.chkSelectAll.Value = False
        '
        'pnlTools
        '
        Me.pnlTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTools.BorderBottom = 1
        Me.pnlTools.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.pnlTools.BorderLeft = 0
        Me.pnlTools.BorderRight = 0
        Me.pnlTools.BorderTop = 0
        Me.pnlTools.Controls.Add(Me.btnRefresh)
        Me.pnlTools.Controls.Add(Me.btnDeleteTask)
        Me.pnlTools.Controls.Add(Me.chkSelectAll)
        Me.pnlTools.Location = New System.Drawing.Point(0, 615)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(806, 36)
        Me.pnlTools.TabIndex = 0
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnBack.ConerRadius = 3
        Me.btnBack.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBack.FillHoverColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.btnBack.Location = New System.Drawing.Point(118, 626)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(92, 26)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "Cancel"
        '
        'frmPushFileTaskList
        '
        Me.ClientSize = New System.Drawing.Size(806, 652)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.pnlTools)
        Me.Controls.Add(Me.pnlTaskHost)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pnlTaskList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPushFileTaskList"
        Me.pnlTaskList.ResumeLayout(False)
        Me.pnlTaskHost.ResumeLayout(False)
        Me.pnlTaskTop.ResumeLayout(False)
        Me.pnlTaskBottom.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddFileTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOperation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTaskList As quameVik.Components.tbPanel
    Friend WithEvents lblTitle As quameVik.Components.tbLabel
    Friend WithEvents btnAddTask As quameVik.Components.tbButton
    Friend WithEvents pnlTaskHost As tbPanel
    Friend WithEvents pnlTaskTop As tbPanel
    Friend WithEvents pnlTaskBottom As tbPanel
    Friend WithEvents lblAddFileTitle As Label
    Friend WithEvents picAddFileTitle As PictureBox
    Friend WithEvents lblFileCount As Label
    Friend WithEvents picOperation As PictureBox
    Friend WithEvents ucPageControl As AirClient.ucPageControl
    Friend WithEvents btnRefresh As tbButton
    Friend WithEvents btnDeleteTask As tbButton
    Friend WithEvents chkSelectAll As tbCheckBox
    Friend WithEvents pnlTools As tbPanel
    Friend WithEvents btnBack As tbButton
End Class
