<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgCenter

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlContainer = New quameVik.Components.tbPanel()
        Me.rdbUserCenter = New quameVik.Components.tbRadioButton()
        Me.lblNickname = New quameVik.Components.tbLabel()
        Me.btn_Setting = New quameVik.Components.tbButton()
        Me.btnmini = New quameVik.Components.tbButton()
        Me.btnMax = New quameVik.Components.tbButton()
        Me.btnclose = New quameVik.Components.tbButton()
        Me.btnConnectFailureGuide = New quameVik.Components.tbButton()
        Me.menuMain = New quameVik.Components.tbContextMenuStrip()
        Me.SuspendLayout()
        '
        'rdbUserCenter
        '
        Me.rdbUserCenter.Location = New System.Drawing.Point(8, 4)
        Me.rdbUserCenter.Name = "rdbUserCenter"
        Me.rdbUserCenter.Size = New System.Drawing.Size(32, 32)
        Me.rdbUserCenter.Visible = False
        '
        'lblNickname
        '
        Me.lblNickname.Location = New System.Drawing.Point(48, 12)
        Me.lblNickname.Name = "lblNickname"
        Me.lblNickname.Size = New System.Drawing.Size(300, 20)
        '
        'btn_Setting, btnmini, btnMax, btnclose
        '
        Me.btn_Setting.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Setting.Location = New System.Drawing.Point(740, 6)
        Me.btn_Setting.Name = "btn_Setting"
        Me.btn_Setting.Size = New System.Drawing.Size(80, 28)
        Me.btn_Setting.Text = "Settings"
        Me.btnmini.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnmini.Location = New System.Drawing.Point(828, 6)
        Me.btnmini.Name = "btnmini"
        Me.btnmini.Size = New System.Drawing.Size(28, 28)
        Me.btnmini.Text = "_"
        Me.btnMax.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnMax.Location = New System.Drawing.Point(860, 6)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(28, 28)
        Me.btnMax.Text = "[ ]"
        Me.btnclose.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnclose.Location = New System.Drawing.Point(892, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(28, 28)
        Me.btnclose.Text = "X"
        Me.btnConnectFailureGuide.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnConnectFailureGuide.Location = New System.Drawing.Point(560, 6)
        Me.btnConnectFailureGuide.Name = "btnConnectFailureGuide"
        Me.btnConnectFailureGuide.Size = New System.Drawing.Size(170, 28)
        '
        'pnlContainer
        '
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Name = "pnlContainer"
        '
        'frmMsgCenter
        '
        Me.ClientSize = New System.Drawing.Size(924, 600)
        Me.Padding = New System.Windows.Forms.Padding(0, 40, 0, 0)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.rdbUserCenter)
        Me.Controls.Add(Me.lblNickname)
        Me.Controls.Add(Me.btn_Setting)
        Me.Controls.Add(Me.btnmini)
        Me.Controls.Add(Me.btnMax)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnConnectFailureGuide)
        Me.Name = "frmMsgCenter"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlContainer As quameVik.Components.tbPanel
    Friend WithEvents btnclose As quameVik.Components.tbButton
    Friend WithEvents btnmini As quameVik.Components.tbButton
    Friend WithEvents btnSetting As quameVik.Components.tbButton
    Friend WithEvents menuMain As quameVik.Components.tbContextMenuStrip
    Friend WithEvents btn_Setting As quameVik.Components.tbButton
    Friend WithEvents rdbUserCenter As quameVik.Components.tbRadioButton
    Friend WithEvents btnSNS As quameVik.Components.tbButton
    Friend WithEvents lblInTestMode As System.Windows.Forms.Label
    Friend WithEvents btnFeedBackLeft As quameVik.Components.tbButton
    Friend WithEvents btnConnectFailureGuide As quameVik.Components.tbButton
    Friend WithEvents tsmFloating As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNoDisturb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCompany As quameVik.Components.tbLabel
    Friend WithEvents lblNickname As quameVik.Components.tbLabel
    Friend WithEvents btnMax As quameVik.Components.tbButton
    Friend WithEvents pnlinterval As quameVik.CoreModule.skPanel
    Friend WithEvents btnWeb As quameVik.CoreModule.skButton
End Class
