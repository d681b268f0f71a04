<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPushFileStep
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPushFileStep))
        Me.picStep1 = New System.Windows.Forms.PictureBox()
        Me.lblStep1 = New System.Windows.Forms.Label()
        Me.picStep2 = New System.Windows.Forms.PictureBox()
        Me.lblStep2 = New System.Windows.Forms.Label()
        Me.picStep3 = New System.Windows.Forms.PictureBox()
        Me.lblStep3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.picStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picStep1
        '
        Me.picStep1.Image = CType(resources.GetObject("picStep1.Image"), System.Drawing.Image)
        Me.picStep1.Location = New System.Drawing.Point(31, 26)
        Me.picStep1.Name = "picStep1"
        Me.picStep1.Size = New System.Drawing.Size(20, 20)
        Me.picStep1.TabIndex = 0
        Me.picStep1.TabStop = False
        '
        'lblStep1
        '
        Me.lblStep1.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.lblStep1.Location = New System.Drawing.Point(23, 8)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(205, 16)
        Me.lblStep1.TabIndex = 1
        Me.lblStep1.Text = "1. Access Download Page on the Phone."
        Me.lblStep1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picStep2
        '
        Me.picStep2.Image = CType(resources.GetObject("picStep2.Image"), System.Drawing.Image)
        Me.picStep2.Location = New System.Drawing.Point(30, 66)
        Me.picStep2.Name = "picStep2"
        Me.picStep2.Size = New System.Drawing.Size(20, 20)
        Me.picStep2.TabIndex = 0
        Me.picStep2.TabStop = False
        '
        'lblStep2
        '
        Me.lblStep2.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.lblStep2.Location = New System.Drawing.Point(23, 47)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(199, 16)
        Me.lblStep2.TabIndex = 1
        Me.lblStep2.Text = "2. Click "&"""wechat()"""&"Upload File."""
        '
        'picStep3
        '
        Me.picStep3.Image = CType(resources.GetObject("picStep3.Image"), System.Drawing.Image)
        Me.picStep3.Location = New System.Drawing.Point(31, 106)
        Me.picStep3.Name = "picStep3"
        Me.picStep3.Size = New System.Drawing.Size(20, 20)
        Me.picStep3.TabIndex = 0
        Me.picStep3.TabStop = False
        '
        'lblStep3
        '
        Me.lblStep3.Font = New System.Drawing.Font("Open Sans", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.lblStep3.Location = New System.Drawing.Point(23, 86)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(199, 17)
        Me.lblStep3.TabIndex = 1
        Me.lblStep3.Text = "3. Download and open the file to start sync."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.AirClient.My.Resources.Resources.device_line
        Me.PictureBox1.Location = New System.Drawing.Point(40, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(3, 109)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.AirClient.My.Resources.Resources.device_line
        Me.PictureBox2.Location = New System.Drawing.Point(40, 144)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1, 1)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'ucPushFileStep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picStep3)
        Me.Controls.Add(Me.lblStep3)
        Me.Controls.Add(Me.picStep2)
        Me.Controls.Add(Me.lblStep2)
        Me.Controls.Add(Me.picStep1)
        Me.Controls.Add(Me.lblStep1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Name = "ucPushFileStep"
        Me.Size = New System.Drawing.Size(428, 139)
        CType(Me.picStep1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picStep1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents picStep2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStep2 As System.Windows.Forms.Label
    Friend WithEvents picStep3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
