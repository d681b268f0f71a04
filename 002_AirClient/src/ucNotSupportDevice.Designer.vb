<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotSupportDevice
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
        Me.picHintImage = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlSeparateLine = New System.Windows.Forms.Panel()
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picHintImage
        '
        Me.picHintImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picHintImage.Image = Global.AirClient.My.Resources.Resources.hint_board_cancel
        Me.picHintImage.Location = New System.Drawing.Point(16, 22)
        Me.picHintImage.Name = "picHintImage"
        Me.picHintImage.Size = New System.Drawing.Size(44, 44)
        Me.picHintImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHintImage.TabIndex = 20
        Me.picHintImage.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(72, 34)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(338, 20)
        Me.lblTitle.TabIndex = 21
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.UseMnemonic = False
        '
        'pnlSeparateLine
        '
        Me.pnlSeparateLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pnlSeparateLine.Location = New System.Drawing.Point(-2, 88)
        Me.pnlSeparateLine.Name = "pnlSeparateLine"
        Me.pnlSeparateLine.Size = New System.Drawing.Size(420, 1)
        Me.pnlSeparateLine.TabIndex = 22
        '
        'ucNotSupportDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlSeparateLine)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picHintImage)
        Me.Name = "ucNotSupportDevice"
        Me.Size = New System.Drawing.Size(418, 88)
        CType(Me.picHintImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHintImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlSeparateLine As System.Windows.Forms.Panel

End Class
