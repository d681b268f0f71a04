<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPathFromDeviceSelectedDevice
    Inherits frmAirBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.lblAddFileTitle = New System.Windows.Forms.Label()
        Me.picTopSeperator = New System.Windows.Forms.PictureBox()
        Me.btnOK = New quameVik.Components.tbButton()
        Me.btnCancel = New quameVik.Components.tbButton()
        Me.pnlTaskHost = New quameVik.Components.tbPanel()
        Me.txtSearch = New tbBusinessSearch()
        Me.lblSelectOneDevice = New System.Windows.Forms.Label()
        Me.UcPushFileStep1 = New ucPushFileStep()
        Me.pnlEmpty = New quameVik.Components.tbPanel()
        Me.picEmpty = New System.Windows.Forms.PictureBox()
        Me.lblEmpty = New System.Windows.Forms.Label()
        Me.btnRefresh = New quameVik.Components.tbButton()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.btnTitleRefresh = New quameVik.Components.tbButton()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTaskHost.SuspendLayout()
        Me.pnlEmpty.SuspendLayout()
        CType(Me.picEmpty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.ErrorImage = Nothing
        Me.picTitle.InitialImage = Nothing
        Me.picTitle.Location = New System.Drawing.Point(-2, -1)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(342, 45)
        Me.picTitle.TabIndex = 0
        Me.picTitle.TabStop = False
        '
        'lblAddFileTitle
        '
        Me.lblAddFileTitle.AutoSize = True
        Me.lblAddFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAddFileTitle.Location = New System.Drawing.Point(159, 16)
        Me.lblAddFileTitle.Name = "lblAddFileTitle"
        Me.lblAddFileTitle.Size = New System.Drawing.Size(63, 12)
        Me.lblAddFileTitle.TabIndex = 1
        Me.lblAddFileTitle.Text = "Push Files"
        '
        'picTopSeperator
        '
        Me.picTopSeperator.Location = New System.Drawing.Point(1, 40)
        Me.picTopSeperator.Name = "picTopSeperator"
        Me.picTopSeperator.Size = New System.Drawing.Size(353, 5)
        Me.picTopSeperator.TabIndex = 5
        Me.picTopSeperator.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(188, 351)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Quad = False
        Me.btnOK.Size = New System.Drawing.Size(85, 32)
        Me.btnOK.TabIndex = 8
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(70, 351)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Quad = False
        Me.btnCancel.Size = New System.Drawing.Size(85, 32)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlTaskHost
        '
        Me.pnlTaskHost.Controls.Add(Me.txtSearch)
        Me.pnlTaskHost.Controls.Add(Me.lblSelectOneDevice)
        Me.pnlTaskHost.Controls.Add(Me.UcPushFileStep1)
        Me.pnlTaskHost.Location = New System.Drawing.Point(1, 58)
        Me.pnlTaskHost.Name = "pnlTaskHost"
        Me.pnlTaskHost.Size = New System.Drawing.Size(352, 287)
        Me.pnlTaskHost.TabIndex = 9
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.Transparent
        Me.txtSearch.Location = New System.Drawing.Point(195, 24)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(146, 22)
        Me.txtSearch.TabIndex = 8
        Me.txtSearch.Visible = False
        '
        'lblSelectOneDevice
        '
        Me.lblSelectOneDevice.AutoSize = True
        Me.lblSelectOneDevice.Location = New System.Drawing.Point(22, 29)
        Me.lblSelectOneDevice.Name = "lblSelectOneDevice"
        Me.lblSelectOneDevice.Size = New System.Drawing.Size(149, 12)
        Me.lblSelectOneDevice.TabIndex = 0
        Me.lblSelectOneDevice.Text = "{0} Push Files To Device"
        '
        'UcPushFileStep1
        '
        Me.UcPushFileStep1.BackColor = System.Drawing.Color.Transparent
        Me.UcPushFileStep1.Location = New System.Drawing.Point(0, 60)
        Me.UcPushFileStep1.Name = "UcPushFileStep1"
        Me.UcPushFileStep1.Size = New System.Drawing.Size(353, 228)
        Me.UcPushFileStep1.TabIndex = 7
        '
        'pnlEmpty
        '
        Me.pnlEmpty.Controls.Add(Me.picEmpty)
        Me.pnlEmpty.Controls.Add(Me.lblEmpty)
        Me.pnlEmpty.Controls.Add(Me.btnRefresh)
        Me.pnlEmpty.Location = New System.Drawing.Point(1, 58)
        Me.pnlEmpty.Name = "pnlEmpty"
        Me.pnlEmpty.Size = New System.Drawing.Size(352, 287)
        Me.pnlEmpty.TabIndex = 9
        '
        'picEmpty
        '
        Me.picEmpty.ErrorImage = Nothing
        Me.picEmpty.InitialImage = Nothing
        Me.picEmpty.Location = New System.Drawing.Point(129, 50)
        Me.picEmpty.Name = "picEmpty"
        Me.picEmpty.Size = New System.Drawing.Size(94, 94)
        Me.picEmpty.TabIndex = 2
        Me.picEmpty.TabStop = False
        '
        'lblEmpty
        '
        Me.lblEmpty.Location = New System.Drawing.Point(0, 158)
        Me.lblEmpty.Name = "lblEmpty"
        Me.lblEmpty.Size = New System.Drawing.Size(353, 51)
        Me.lblEmpty.TabIndex = 1
        Me.lblEmpty.Text = "These is no file that you can push to this device,please select a new device agai" &
    "n."
        Me.lblEmpty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Location = New System.Drawing.Point(111, 251)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Quad = False
        Me.btnRefresh.Size = New System.Drawing.Size(130, 32)
        Me.btnRefresh.TabIndex = 9
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'picLoading
        '
        Me.picLoading.ErrorImage = Nothing
        Me.picLoading.InitialImage = Nothing
        Me.picLoading.Location = New System.Drawing.Point(149, 47)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(44, 44)
        Me.picLoading.TabIndex = 11
        Me.picLoading.TabStop = False
        '
        'tmrLoad
        '
        '
        'btnTitleRefresh
        '
        Me.btnTitleRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnTitleRefresh.FlatAppearance.BorderSize = 0
        Me.btnTitleRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTitleRefresh.Location = New System.Drawing.Point(265, 10)
        Me.btnTitleRefresh.Name = "btnTitleRefresh"
        Me.btnTitleRefresh.Quad = False
        Me.btnTitleRefresh.Size = New System.Drawing.Size(72, 25)
        Me.btnTitleRefresh.TabIndex = 10
        Me.btnTitleRefresh.UseVisualStyleBackColor = False
        '
        'frmAddPathFromDeviceSelectedDevice
        '
        Me.ClientSize = New System.Drawing.Size(354, 395)
        Me.Controls.Add(Me.btnTitleRefresh)
        Me.Controls.Add(Me.picLoading)
        Me.Controls.Add(Me.pnlEmpty)
        Me.Controls.Add(Me.pnlTaskHost)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.picTopSeperator)
        Me.Controls.Add(Me.lblAddFileTitle)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "frmAddPathFromDeviceSelectedDevice"
        Me.PInvokeSetWindowCornerClient = True
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTaskHost.ResumeLayout(False)
        Me.pnlTaskHost.PerformLayout()
        Me.pnlEmpty.ResumeLayout(False)
        CType(Me.picEmpty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picTitle As PictureBox
    Friend WithEvents lblAddFileTitle As Label
    Friend WithEvents picTopSeperator As PictureBox
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents pnlTaskHost As quameVik.Components.tbPanel
    Friend WithEvents txtSearch As tbBusinessSearch
    Friend WithEvents lblSelectOneDevice As Label
    Friend WithEvents UcPushFileStep1 As ucPushFileStep
    Friend WithEvents pnlEmpty As quameVik.Components.tbPanel
    Friend WithEvents picEmpty As PictureBox
    Friend WithEvents lblEmpty As Label
    Friend WithEvents btnRefresh As quameVik.Components.tbButton
    Friend WithEvents picLoading As PictureBox
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents btnTitleRefresh As quameVik.Components.tbButton
End Class
