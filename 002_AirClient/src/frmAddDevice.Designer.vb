<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddDevice
    Inherits AirClient.frmPngBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnClose = New quameVik.Components.tbButton()
        Me.TbPanel1 = New quameVik.Components.tbPanel()
        Me.SkPictureBox1 = New quameVik.CoreModule.skPictureBox()
        CType(Me.SkPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'btnClose
        '
        Me.btnClose.AllowDrop = True
        Me.btnClose.BackgroundImage = Global.AirClient.My.Resources.Resources.x_normal
        Me.btnClose.BindImage = Global.AirClient.My.Resources.Resources.x_normal
        Me.btnClose.Location = New System.Drawing.Point(363, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(19, 19)
        Me.btnClose.TabIndex = 26
        Me.btnClose.TabStop = False
        '
        'TbPanel1
        '
        Me.TbPanel1.AddDragFormControl = True
        Me.TbPanel1.AllowDrop = True
        Me.TbPanel1.Location = New System.Drawing.Point(1, 1)
        Me.TbPanel1.Name = "TbPanel1"
        Me.TbPanel1.Size = New System.Drawing.Size(385, 27)
        Me.TbPanel1.TabIndex = 27
        '
        'SkPictureBox1
        '
        Me.SkPictureBox1.BackgroundImage = Global.AirClient.My.Resources.Resources.add_device_static
        Me.SkPictureBox1.Location = New System.Drawing.Point(2, 1)
        Me.SkPictureBox1.Name = "SkPictureBox1"
        Me.SkPictureBox1.Size = New System.Drawing.Size(385, 27)
        Me.SkPictureBox1.TabIndex = 28
        Me.SkPictureBox1.Text = "SkPictureBox1"
        '
        'frmAddDevice
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(385, 450)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.SkPictureBox1)
        Me.Controls.Add(Me.TbPanel1)
        Me.Name = "frmAddDevice"
        Me.Text = "Add device"
        Me.TopMost = True
        CType(Me.SkPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As quameVik.Components.tbButton
    Friend WithEvents TbPanel1 As quameVik.Components.tbPanel
    Friend WithEvents SkPictureBox1 As quameVik.CoreModule.skPictureBox
End Class
