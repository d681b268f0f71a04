<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRemoteSupportHistory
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
        Me.txtRemark = New AirClient.tbTextBoxEx()
        Me.lblCode = New quameVik.Components.tbLabel(Me.components)
        Me.btnEdit = New quameVik.Components.tbButton()
        Me.pnlMain = New quameVik.Components.tbPanel(Me.components)
        Me.btnRemark = New quameVik.CoreModule.skButton()
        Me.SuspendLayout()
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtRemark.BorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtRemark.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.txtRemark.Location = New System.Drawing.Point(70, 25)
        Me.txtRemark.MarginColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ReadOnly = True
        Me.txtRemark.Size = New System.Drawing.Size(437, 76)
        Me.txtRemark.TabIndex = 12
        '
        'lblCode
        '
        Me.lblCode.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblCode.Location = New System.Drawing.Point(29, 22)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(179, 20)
        Me.lblCode.TabIndex = 13
        Me.lblCode.Text = "该连接代码对应的电脑是："
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEdit
        '
        Me.btnEdit.DefaultImage = Global.AirClient.My.Resources.Resources.remote_edit
        Me.btnEdit.DisabledImage = Nothing
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit.Image = Global.AirClient.My.Resources.Resources.remote_edit
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(244, 63)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.selected = False
        Me.btnEdit.Size = New System.Drawing.Size(24, 24)
        Me.btnEdit.TabIndex = 18
        Me.btnEdit.TabStop = False
        Me.btnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Location = New System.Drawing.Point(5, 5)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(621, 112)
        Me.pnlMain.TabIndex = 19
        '
        'btnRemark
        '
        Me.btnRemark.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRemark.BackColor = System.Drawing.Color.Transparent
        Me.btnRemark.BackColorBottom = System.Drawing.Color.Empty
        Me.btnRemark.BackColorBottomSelected = System.Drawing.Color.Empty
        Me.btnRemark.BackColorFour = System.Drawing.Color.Empty
        Me.btnRemark.BackColorFourSelected = System.Drawing.Color.Empty
        Me.btnRemark.BackColorTop = System.Drawing.Color.Empty
        Me.btnRemark.BackColorTopSelected = System.Drawing.Color.Empty
        Me.btnRemark.FlatAppearance.BorderSize = 0
        Me.btnRemark.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRemark.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRemark.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemark.Font = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.btnRemark.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.btnRemark.Location = New System.Drawing.Point(70, 69)
        Me.btnRemark.Name = "btnRemark"
        Me.btnRemark.OverBackColor = System.Drawing.Color.Empty
        Me.btnRemark.OverBackColorBottom = System.Drawing.Color.Empty
        Me.btnRemark.OverBackColorFour = System.Drawing.Color.Empty
        Me.btnRemark.OverBackColorTop = System.Drawing.Color.Empty
        Me.btnRemark.Size = New System.Drawing.Size(85, 20)
        Me.btnRemark.TabIndex = 20
        Me.btnRemark.Text = "备注："
        Me.btnRemark.TextDrawRectangleF = False
        Me.btnRemark.UnderLineColor = System.Drawing.Color.CadetBlue
        Me.btnRemark.UnderLineHeight = 1.5!
        Me.btnRemark.UseVisualStyleBackColor = False
        '
        'ucRemoteSupportHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnRemark)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucRemoteSupportHistory"
        Me.Size = New System.Drawing.Size(631, 122)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtRemark As tbTextBoxEx
    Friend WithEvents lblCode As quameVik.Components.tbLabel
    Friend WithEvents btnEdit As quameVik.Components.tbButton
    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents btnRemark As quameVik.CoreModule.skButton

End Class
