<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSBConnecting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUSBConnecting))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.btnRetryConnect = New quameVik.Components.tbButton()
        Me.pcPhone = New System.Windows.Forms.PictureBox()
        Me.pbComputer = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.pcPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbComputer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Font = New System.Drawing.Font("Open Sans", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(15, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(260, 20)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHint
        '
        Me.lblHint.AutoEllipsis = True
        Me.lblHint.Font = New System.Drawing.Font("Open Sans", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.lblHint.Location = New System.Drawing.Point(15, 60)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(260, 20)
        Me.lblHint.TabIndex = 19
        Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRetryConnect
        '
        Me.btnRetryConnect.BackColor = System.Drawing.Color.Transparent
        Me.btnRetryConnect.Font = New System.Drawing.Font("Open Sans", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetryConnect.Location = New System.Drawing.Point(95, 287)
        Me.btnRetryConnect.Name = "btnRetryConnect"
        Me.btnRetryConnect.ShowToolTip = False
        Me.btnRetryConnect.Size = New System.Drawing.Size(110, 30)
        Me.btnRetryConnect.TabIndex = 20
        Me.btnRetryConnect.Text = "Connnect"
        Me.btnRetryConnect.Visible = False
        '
        'pcPhone
        '
        Me.pcPhone.Image = CType(resources.GetObject("pcPhone.Image"), System.Drawing.Image)
        Me.pcPhone.Location = New System.Drawing.Point(15, 164)
        Me.pcPhone.Name = "pcPhone"
        Me.pcPhone.Size = New System.Drawing.Size(78, 102)
        Me.pcPhone.TabIndex = 21
        Me.pcPhone.TabStop = False
        Me.pcPhone.Visible = False
        '
        'pbComputer
        '
        Me.pbComputer.Image = CType(resources.GetObject("pbComputer.Image"), System.Drawing.Image)
        Me.pbComputer.Location = New System.Drawing.Point(188, 164)
        Me.pbComputer.Name = "pbComputer"
        Me.pbComputer.Size = New System.Drawing.Size(82, 102)
        Me.pbComputer.TabIndex = 22
        Me.pbComputer.TabStop = False
        Me.pbComputer.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(108, 125)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(68, 69)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'frmUSBConnecting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pbComputer)
        Me.Controls.Add(Me.pcPhone)
        Me.Controls.Add(Me.btnRetryConnect)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmUSBConnecting"
        Me.Size = New System.Drawing.Size(290, 325)
        CType(Me.pcPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbComputer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnRetryConnect As quameVik.Components.tbButton
    Friend WithEvents pcPhone As System.Windows.Forms.PictureBox
    Friend WithEvents pbComputer As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
