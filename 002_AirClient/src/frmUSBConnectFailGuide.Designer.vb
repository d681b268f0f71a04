<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSBConnectFailGuide
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pbHint = New System.Windows.Forms.PictureBox()
        Me.lblConnectFailureHint1 = New System.Windows.Forms.LinkLabel()
        Me.lblConnectFailureHint2 = New System.Windows.Forms.LinkLabel()
        Me.lblConnectFailureHint3 = New System.Windows.Forms.LinkLabel()
        Me.lblConnectFailureHint4 = New System.Windows.Forms.LinkLabel()
        Me.lblConnectFailureHint5 = New System.Windows.Forms.LinkLabel()
        Me.btnRetryConnect = New quameVik.Components.tbButton()
        CType(Me.pbHint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Open Sans", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(15, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(260, 23)
        Me.lblTitle.TabIndex = 11
        '
        'pbHint
        '
        Me.pbHint.Location = New System.Drawing.Point(15, 55)
        Me.pbHint.Name = "pbHint"
        Me.pbHint.Size = New System.Drawing.Size(260, 130)
        Me.pbHint.TabIndex = 0
        Me.pbHint.TabStop = False
        '
        'lblConnectFailureHint1
        '
        Me.lblConnectFailureHint1.AutoSize = True
        Me.lblConnectFailureHint1.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectFailureHint1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblConnectFailureHint1.LinkArea = New System.Windows.Forms.LinkArea(17, 11)
        Me.lblConnectFailureHint1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblConnectFailureHint1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblConnectFailureHint1.Location = New System.Drawing.Point(48, 203)
        Me.lblConnectFailureHint1.Name = "lblConnectFailureHint1"
        Me.lblConnectFailureHint1.Size = New System.Drawing.Size(306, 12)
        Me.lblConnectFailureHint1.TabIndex = 13
        Me.lblConnectFailureHint1.TabStop = True
        Me.lblConnectFailureHint1.Text = "2. Connect your device to your computer via USB cable."
        Me.lblConnectFailureHint1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConnectFailureHint2
        '
        Me.lblConnectFailureHint2.AutoSize = True
        Me.lblConnectFailureHint2.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectFailureHint2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblConnectFailureHint2.LinkArea = New System.Windows.Forms.LinkArea(18, 16)
        Me.lblConnectFailureHint2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblConnectFailureHint2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblConnectFailureHint2.Location = New System.Drawing.Point(33, 167)
        Me.lblConnectFailureHint2.Name = "lblConnectFailureHint2"
        Me.lblConnectFailureHint2.Size = New System.Drawing.Size(228, 12)
        Me.lblConnectFailureHint2.TabIndex = 16
        Me.lblConnectFailureHint2.TabStop = True
        Me.lblConnectFailureHint2.Text = "1. Make sure your device is  well charged."
        Me.lblConnectFailureHint2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConnectFailureHint3
        '
        Me.lblConnectFailureHint3.AutoSize = True
        Me.lblConnectFailureHint3.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectFailureHint3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblConnectFailureHint3.LinkArea = New System.Windows.Forms.LinkArea(17, 11)
        Me.lblConnectFailureHint3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblConnectFailureHint3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblConnectFailureHint3.Location = New System.Drawing.Point(25, 225)
        Me.lblConnectFailureHint3.Name = "lblConnectFailureHint3"
        Me.lblConnectFailureHint3.Size = New System.Drawing.Size(234, 12)
        Me.lblConnectFailureHint3.TabIndex = 17
        Me.lblConnectFailureHint3.TabStop = True
        Me.lblConnectFailureHint3.Text = "3. Enable USB debugging option on your device."
        Me.lblConnectFailureHint3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConnectFailureHint4
        '
        Me.lblConnectFailureHint4.AutoSize = True
        Me.lblConnectFailureHint4.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectFailureHint4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblConnectFailureHint4.LinkArea = New System.Windows.Forms.LinkArea(17, 11)
        Me.lblConnectFailureHint4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblConnectFailureHint4.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblConnectFailureHint4.Location = New System.Drawing.Point(12, 240)
        Me.lblConnectFailureHint4.Name = "lblConnectFailureHint4"
        Me.lblConnectFailureHint4.Size = New System.Drawing.Size(247, 12)
        Me.lblConnectFailureHint4.TabIndex = 18
        Me.lblConnectFailureHint4.TabStop = True
        Me.lblConnectFailureHint4.Text = "4. Restart quameVik for Android desktop app if it’s opened."
        Me.lblConnectFailureHint4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConnectFailureHint5
        '
        Me.lblConnectFailureHint5.AutoSize = True
        Me.lblConnectFailureHint5.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectFailureHint5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblConnectFailureHint5.LinkArea = New System.Windows.Forms.LinkArea(16, 9)
        Me.lblConnectFailureHint5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblConnectFailureHint5.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblConnectFailureHint5.Location = New System.Drawing.Point(62, 256)
        Me.lblConnectFailureHint5.Name = "lblConnectFailureHint5"
        Me.lblConnectFailureHint5.Size = New System.Drawing.Size(332, 12)
        Me.lblConnectFailureHint5.TabIndex = 19
        Me.lblConnectFailureHint5.TabStop = True
        Me.lblConnectFailureHint5.Text = "5. Do not unplug your device until the sync is completed."
        Me.lblConnectFailureHint5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRetryConnect
        '
        Me.btnRetryConnect.BackColor = System.Drawing.Color.Transparent
        Me.btnRetryConnect.Font = New System.Drawing.Font("Open Sans", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetryConnect.Location = New System.Drawing.Point(108, 308)
        Me.btnRetryConnect.Name = "btnRetryConnect"
        Me.btnRetryConnect.ShowToolTip = False
        Me.btnRetryConnect.Size = New System.Drawing.Size(110, 30)
        Me.btnRetryConnect.TabIndex = 20
        Me.btnRetryConnect.Text = "Connnect"
        '
        'frmUSBConnectFailGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.btnRetryConnect)
        Me.Controls.Add(Me.lblConnectFailureHint5)
        Me.Controls.Add(Me.lblConnectFailureHint4)
        Me.Controls.Add(Me.lblConnectFailureHint3)
        Me.Controls.Add(Me.lblConnectFailureHint2)
        Me.Controls.Add(Me.lblConnectFailureHint1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pbHint)
        Me.Name = "frmUSBConnectFailGuide"
        Me.Size = New System.Drawing.Size(290, 350)
        CType(Me.pbHint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pbHint As System.Windows.Forms.PictureBox
    Friend WithEvents lblConnectFailureHint1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConnectFailureHint2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConnectFailureHint3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConnectFailureHint4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConnectFailureHint5 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRetryConnect As quameVik.Components.tbButton
End Class
