<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExitHint
    Inherits AirClient.frmPngBase

    'Form 重写 Dispose，以清理组件列表。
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
        Me.lblHint = New System.Windows.Forms.Label()
        Me.btnClose = New quameVik.Components.tbButton()
        Me.SuspendLayout()
        '
        'lblHint
        '
        Me.lblHint.Location = New System.Drawing.Point(24, 48)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(402, 150)
        Me.lblHint.Text = "The program will close and stop following your devices."
        '
        'btnClose
        '
        Me.btnClose.Image = Me.IMGClose
        Me.btnClose.Location = New System.Drawing.Point(416, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(28, 24)
        '
        'frmExitHint
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(450, 231)
        Me.KeyPreview = True
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmExitHint"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnClose As quameVik.Components.tbButton
End Class
