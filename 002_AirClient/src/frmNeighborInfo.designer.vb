<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNeighborInfo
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblMainInfo = New System.Windows.Forms.LinkLabel()
        Me.lblSubInfo = New System.Windows.Forms.LinkLabel()
        Me.btnInstall = New quameVik.Components.tbButton()
        Me.lnkHowToStart = New System.Windows.Forms.LinkLabel()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(10, 10)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(65, 65)
        Me.picIcon.TabIndex = 3
        Me.picIcon.TabStop = False
        '
        'lblMainInfo
        '
        Me.lblMainInfo.AutoSize = True
        Me.lblMainInfo.Location = New System.Drawing.Point(85, 20)
        Me.lblMainInfo.Name = "lblMainInfo"
        Me.lblMainInfo.Size = New System.Drawing.Size(58, 14)
        Me.lblMainInfo.TabIndex = 4
        Me.lblMainInfo.TabStop = True
        Me.lblMainInfo.Text = "LinkLabel1"
        '
        'lblSubInfo
        '
        Me.lblSubInfo.AutoSize = True
        Me.lblSubInfo.Location = New System.Drawing.Point(85, 41)
        Me.lblSubInfo.Name = "lblSubInfo"
        Me.lblSubInfo.Size = New System.Drawing.Size(58, 14)
        Me.lblSubInfo.TabIndex = 5
        Me.lblSubInfo.TabStop = True
        Me.lblSubInfo.Text = "LinkLabel2"
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(86, 86)
        Me.btnInstall.MaximumSize = New System.Drawing.Size(24, 24)
        Me.btnInstall.MinimumSize = New System.Drawing.Size(24, 24)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(24, 24)
        Me.btnInstall.StyleController = Nothing
        Me.btnInstall.TabIndex = 9
        '
        'lnkHowToStart
        '
        Me.lnkHowToStart.AutoSize = True
        Me.lnkHowToStart.Location = New System.Drawing.Point(14, 88)
        Me.lnkHowToStart.Name = "lnkHowToStart"
        Me.lnkHowToStart.Size = New System.Drawing.Size(101, 14)
        Me.lnkHowToStart.TabIndex = 10
        Me.lnkHowToStart.TabStop = True
        Me.lnkHowToStart.Text = "Enable Bonjour"
        Me.lnkHowToStart.Visible = False
        '
        'frmNeighborInfo
        '
        Me.ClientSize = New System.Drawing.Size(284, 124)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkHowToStart)
        Me.Controls.Add(Me.btnInstall)
        Me.Controls.Add(Me.lblSubInfo)
        Me.Controls.Add(Me.lblMainInfo)
        Me.Controls.Add(Me.picIcon)
        Me.Name = "frmNeighborInfo"
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblMainInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSubInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents btnInstall As quameVik.Components.tbButton
    Friend WithEvents lnkHowToStart As System.Windows.Forms.LinkLabel
End Class
