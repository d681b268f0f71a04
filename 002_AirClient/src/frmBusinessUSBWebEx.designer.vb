<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBusinessUSBWebEx
    Inherits AirClient.frmPngBase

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
        Me.btnMini = New quameVik.Components.tbButton()
        Me.btnClose = New quameVik.Components.tbButton()
        Me.pnlUsb = New quameVik.Components.tbPanel()
        Me.SuspendLayout()
        '
        'btnMini
        '
        Me.btnMini.BackColor = System.Drawing.Color.Transparent
        Me.btnMini.Font = New System.Drawing.Font("薰朱自清体", 15.0!)
        Me.btnMini.Location = New System.Drawing.Point(641, 8)
        Me.btnMini.Name = "btnMini"
        Me.btnMini.Size = New System.Drawing.Size(16, 16)
        Me.btnMini.TabIndex = 11
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Location = New System.Drawing.Point(662, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(16, 16)
        Me.btnClose.TabIndex = 10
        '
        'pnlUsb
        '
        Me.pnlUsb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUsb.Location = New System.Drawing.Point(0, 0)
        Me.pnlUsb.Name = "pnlUsb"
        Me.pnlUsb.Size = New System.Drawing.Size(687, 460)
        Me.pnlUsb.TabIndex = 12
        '
        'frmBusinessUSBWebEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 459)
        Me.Controls.Add(Me.pnlUsb)
        Me.Controls.Add(Me.btnMini)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("PingFang TC", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Icon = Global.AirClient.My.Resources.Resources.ICON緩存
        Me.Name = "frmBusinessUSBWebEx"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMini As quameVik.Components.tbButton
    Friend WithEvents btnClose As quameVik.Components.tbButton
    Friend WithEvents pnlUsb As quameVik.Components.tbPanel
End Class
