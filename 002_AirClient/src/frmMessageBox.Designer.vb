<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageBox
    Inherits AirClient.frmPngBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New quameVik.Components.tbButton()
        Me.btnMini = New quameVik.Components.tbButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackgroundImage = Global.AirClient.My.Resources.Resources.closeBtn
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnClose.IsLoading = False
        Me.btnClose.LoadingBackcolor = System.Drawing.Color.Transparent
        Me.btnClose.LoadingImageSize = New System.Drawing.Size(40, 40)
        Me.btnClose.Location = New System.Drawing.Point(417, 1)
        Me.btnClose.MinimumSize = New System.Drawing.Size(35, 0)
        Me.btnClose.MouseDownImage = Global.AirClient.My.Resources.Resources.closeBtn
        Me.btnClose.MouseOverImage = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Radius = 0
        Me.btnClose.Size = New System.Drawing.Size(48, 28)
        Me.btnClose.TabIndex = 2
        '
        'btnMini
        '
        Me.btnMini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMini.BackgroundImage = Global.AirClient.My.Resources.Resources.miniBtn
        Me.btnMini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMini.IsLoading = False
        Me.btnMini.LoadingBackcolor = System.Drawing.Color.Transparent
        Me.btnMini.LoadingImageSize = New System.Drawing.Size(40, 40)
        Me.btnMini.Location = New System.Drawing.Point(369, 1)
        Me.btnMini.MinimumSize = New System.Drawing.Size(35, 0)
        Me.btnMini.MouseDownImage = Global.AirClient.My.Resources.Resources.miniBtn
        Me.btnMini.MouseOverImage = Nothing
        Me.btnMini.Name = "btnMini"
        Me.btnMini.Radius = 0
        Me.btnMini.Size = New System.Drawing.Size(48, 28)
        Me.btnMini.TabIndex = 3
        '
        'pnlTop
        '
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(464, 34)
        Me.pnlTop.TabIndex = 4
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblText.Location = New System.Drawing.Point(12, 40)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(0, 14)
        Me.lblText.TabIndex = 6
        '
        'frmMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 312)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnMini)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmMessageBox"
        Me.Text = "frmMessageBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As quameVik.Components.tbButton
    Friend WithEvents btnMini As quameVik.Components.tbButton
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblText As System.Windows.Forms.Label
End Class
