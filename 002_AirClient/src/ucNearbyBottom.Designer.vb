<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNearbyBottom
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.picScan = New System.Windows.Forms.PictureBox()
        Me.lblSearching = New System.Windows.Forms.Label()
        Me.lblSearchGuide = New System.Windows.Forms.LinkLabel()
        CType(Me.picScan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picScan
        '
        Me.picScan.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picScan.Image = Global.AirClient.My.Resources.Resources.nearby_scan
        Me.picScan.Location = New System.Drawing.Point(327, 34)
        Me.picScan.Name = "picScan"
        Me.picScan.Size = New System.Drawing.Size(46, 46)
        Me.picScan.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picScan.TabIndex = 42
        Me.picScan.TabStop = False
        '
        'lblSearching
        '
        Me.lblSearching.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSearching.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblSearching.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblSearching.Location = New System.Drawing.Point(311, 92)
        Me.lblSearching.Name = "lblSearching"
        Me.lblSearching.Size = New System.Drawing.Size(79, 28)
        Me.lblSearching.TabIndex = 43
        Me.lblSearching.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSearching.UseMnemonic = False
        '
        'lblSearchGuide
        '
        Me.lblSearchGuide.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSearchGuide.AutoSize = True
        Me.lblSearchGuide.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblSearchGuide.LinkColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSearchGuide.Location = New System.Drawing.Point(306, 64)
        Me.lblSearchGuide.Name = "lblSearchGuide"
        Me.lblSearchGuide.Size = New System.Drawing.Size(89, 16)
        Me.lblSearchGuide.TabIndex = 44
        Me.lblSearchGuide.TabStop = True
        Me.lblSearchGuide.Text = "未发现可连接的设备？"
        '
        'ucNearbyBottom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblSearchGuide)
        Me.Controls.Add(Me.lblSearching)
        Me.Controls.Add(Me.picScan)
        Me.Name = "ucNearbyBottom"
        Me.Size = New System.Drawing.Size(672, 512)
        CType(Me.picScan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picScan As System.Windows.Forms.PictureBox
    Friend WithEvents lblSearching As System.Windows.Forms.Label
    Friend WithEvents lblSearchGuide As System.Windows.Forms.LinkLabel

End Class
