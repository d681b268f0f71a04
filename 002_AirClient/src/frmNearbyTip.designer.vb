<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNearbyTip
    Inherits quameVik.Components.tbBaseGuiForm

    'Form 重写 Dispose，以清理组件列表。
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTip = New System.Windows.Forms.LinkLabel()
        Me.btnclose = New quameVik.Components.tbButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.AirClient.My.Resources.Resources.top_empty_intro
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 22)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.Location = New System.Drawing.Point(156, 14)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(137, 14)
        Me.lblTip.TabIndex = 1
        Me.lblTip.TabStop = True
        Me.lblTip.Text = "No wireless Devices nearby"
        '
        'btnclose
        '
        Me.btnclose.ImageAlign = quameVik.Components.ImageAlignment.Far
        Me.btnclose.Location = New System.Drawing.Point(300, 9)
        Me.btnclose.MaximumSize = New System.Drawing.Size(24, 24)
        Me.btnclose.MinimumSize = New System.Drawing.Size(24, 24)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(24, 24)
        Me.btnclose.StyleController = Nothing
        Me.btnclose.TabIndex = 3
        Me.btnclose.ToolTip = "Close"
        '
        'frmNearbyTip
        '
        Me.ClientSize = New System.Drawing.Size(327, 36)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmNearbyTip"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTip As System.Windows.Forms.LinkLabel
    Friend WithEvents btnclose As quameVik.Components.tbButton
End Class
