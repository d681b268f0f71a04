<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPageControl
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
        Me.btnPre = New quameVik.Components.tbButtonEx()
        Me.btnNext = New quameVik.Components.tbButtonEx()
        Me.lblPagePos1 = New System.Windows.Forms.LinkLabel()
        Me.lblPagePos2 = New System.Windows.Forms.LinkLabel()
        Me.lblPagePos3 = New System.Windows.Forms.LinkLabel()
        Me.lblPagePos4 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'btnPre
        '
        Me.btnPre.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPre.FlatAppearance.BorderSize = 0
        Me.btnPre.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPre.Image = Global.AirClient.My.Resources.Resources.page_pre
        Me.btnPre.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPre.Location = New System.Drawing.Point(130, 5)
        Me.btnPre.Name = "btnPre"
        Me.btnPre.Size = New System.Drawing.Size(32, 32)
        Me.btnPre.TabIndex = 24
        Me.btnPre.tbImage = Nothing
        Me.btnPre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPre.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNext.Image = Global.AirClient.My.Resources.Resources.page_next
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNext.Location = New System.Drawing.Point(216, 5)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(32, 32)
        Me.btnNext.TabIndex = 25
        Me.btnNext.tbImage = Nothing
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'lblPagePos1
        '
        Me.lblPagePos1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPagePos1.AutoSize = True
        Me.lblPagePos1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblPagePos1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPagePos1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPagePos1.Location = New System.Drawing.Point(175, 13)
        Me.lblPagePos1.Name = "lblPagePos1"
        Me.lblPagePos1.Size = New System.Drawing.Size(16, 16)
        Me.lblPagePos1.TabIndex = 26
        Me.lblPagePos1.TabStop = True
        Me.lblPagePos1.Tag = "1"
        Me.lblPagePos1.Text = "1"
        '
        'lblPagePos2
        '
        Me.lblPagePos2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPagePos2.AutoSize = True
        Me.lblPagePos2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblPagePos2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPagePos2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPagePos2.Location = New System.Drawing.Point(189, 13)
        Me.lblPagePos2.Name = "lblPagePos2"
        Me.lblPagePos2.Size = New System.Drawing.Size(16, 16)
        Me.lblPagePos2.TabIndex = 26
        Me.lblPagePos2.TabStop = True
        Me.lblPagePos2.Tag = "2"
        Me.lblPagePos2.Text = "2"
        '
        'lblPagePos3
        '
        Me.lblPagePos3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPagePos3.AutoSize = True
        Me.lblPagePos3.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblPagePos3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPagePos3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPagePos3.Location = New System.Drawing.Point(202, 13)
        Me.lblPagePos3.Name = "lblPagePos3"
        Me.lblPagePos3.Size = New System.Drawing.Size(16, 16)
        Me.lblPagePos3.TabIndex = 26
        Me.lblPagePos3.TabStop = True
        Me.lblPagePos3.Tag = "3"
        Me.lblPagePos3.Text = "3"
        '
        'lblPagePos4
        '
        Me.lblPagePos4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPagePos4.AutoSize = True
        Me.lblPagePos4.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblPagePos4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPagePos4.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPagePos4.Location = New System.Drawing.Point(216, 13)
        Me.lblPagePos4.Name = "lblPagePos4"
        Me.lblPagePos4.Size = New System.Drawing.Size(16, 16)
        Me.lblPagePos4.TabIndex = 26
        Me.lblPagePos4.TabStop = True
        Me.lblPagePos4.Tag = "4"
        Me.lblPagePos4.Text = "4"
        '
        'ucPageControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblPagePos4)
        Me.Controls.Add(Me.lblPagePos3)
        Me.Controls.Add(Me.lblPagePos2)
        Me.Controls.Add(Me.lblPagePos1)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPre)
        Me.Name = "ucPageControl"
        Me.Size = New System.Drawing.Size(276, 42)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPre As quameVik.Components.tbButtonEx
    Friend WithEvents btnNext As quameVik.Components.tbButtonEx
    Friend WithEvents lblPagePos1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPagePos2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPagePos3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPagePos4 As System.Windows.Forms.LinkLabel

End Class
