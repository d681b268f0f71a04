<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWinChat
    Inherits quameVik.Components.tbBaseGuiForm

    'Form 重写 Dispose，以清理组件列表。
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
        Me.pnlTitle = New quameVik.CoreModule.skPanel()
        Me.pnlChat = New quameVik.CoreModule.skPanel()
        Me.btnCloseChat = New quameVik.Components.tbButton()
        Me.btnTop = New quameVik.CoreModule.skButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblTitle = New quameVik.CoreModule.skLabel()
        Me.pnlChat.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.Black
        Me.pnlTitle.BackGroundColor = System.Drawing.Color.Black
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.drawMode = quameVik.PaintMode.Solid
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlTitle.Size = New System.Drawing.Size(388, 54)
        Me.pnlTitle.TabIndex = 5
        '
        'pnlChat
        '
        Me.pnlChat.BackColor = System.Drawing.Color.Black
        Me.pnlChat.BackGroundColor = System.Drawing.Color.Black
        Me.pnlChat.Controls.Add(Me.btnCloseChat)
        Me.pnlChat.Controls.Add(Me.btnTop)
        Me.pnlChat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlChat.drawMode = quameVik.PaintMode.Solid
        Me.pnlChat.Location = New System.Drawing.Point(0, 471)
        Me.pnlChat.Name = "pnlChat"
        Me.pnlChat.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlChat.Size = New System.Drawing.Size(388, 36)
        Me.pnlChat.TabIndex = 9
        '
        'btnCloseChat
        '
        Me.btnCloseChat.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseChat.BackColor = System.Drawing.Color.Black
        Me.btnCloseChat.Font = New System.Drawing.Font("黑体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCloseChat.ForeColor = System.Drawing.Color.White
        Me.btnCloseChat.Location = New System.Drawing.Point(51, 4)
        Me.btnCloseChat.Name = "btnCloseChat"
        Me.btnCloseChat.Size = New System.Drawing.Size(286, 29)
        Me.btnCloseChat.TabIndex = 5
        Me.btnCloseChat.Text = "OK"
        Me.btnCloseChat.UseVisualStyleBackColor = False
        '
        'btnTop
        '
        Me.btnTop.BackColor = System.Drawing.Color.Black
        Me.btnTop.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTop.Image = Nothing
        Me.btnTop.Location = New System.Drawing.Point(4, 4)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(47, 28)
        Me.btnTop.sizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnTop.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 417)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(387, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 417)
        Me.Panel2.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(388, 2)
        Me.Panel3.TabIndex = 10
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 469)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(388, 2)
        Me.Panel4.TabIndex = 10
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Black
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(92, 10)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(220, 35)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.textAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWinChat
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(388, 507)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlChat)
        Me.Controls.Add(Me.pnlTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmWinChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmChat"
        Me.pnlChat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As quameVik.CoreModule.skPanel
    Friend WithEvents pnlChat As quameVik.CoreModule.skPanel
    Friend WithEvents btnCloseChat As quameVik.Components.tbButton
    Friend WithEvents btnTop As quameVik.CoreModule.skButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lblTitle As quameVik.CoreModule.skLabel
End Class
