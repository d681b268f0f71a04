Imports quameVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddRSDevice
    Inherits frmPngBase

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TbPanel1 = New Components.tbPanel()
        Me.SkPictureBox1 = New CoreModule.skPictureBox()
        Me.btnClose = New Components.tbButton()
        Me.wbAddDevice = New CoreCefSharp.BrowserTabUserControl()
        Me.SuspendLayout()
        '
        'TbPanel1
        '
        Me.TbPanel1.Name = "TbPanel1"
        Me.TbPanel1.Bounds = New System.Drawing.Rectangle(1, 1, 385, 27)
        '
        'SkPictureBox1
        '
        Me.SkPictureBox1.Name = "SkPictureBox1"
        Me.SkPictureBox1.Bounds = New System.Drawing.Rectangle(2, 1, 24, 27)
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Bounds = New System.Drawing.Rectangle(363, 3, 19, 19)
        '
        'wbAddDevice
        '
        Me.wbAddDevice.Name = "wbAddDevice"
        Me.wbAddDevice.Bounds = New System.Drawing.Rectangle(1, 28, 383, 421)
        Me.wbAddDevice.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        '
        'frmAddRSDevice
        '
        Me.ClientSize = New System.Drawing.Size(385, 450)
        Me.Text = "Add remote support device"
        Me.Controls.Add(Me.wbAddDevice)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.SkPictureBox1)
        Me.Controls.Add(Me.TbPanel1)
        Me.Name = "frmAddRSDevice"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents TbPanel1 As Components.tbPanel
    Friend WithEvents SkPictureBox1 As CoreModule.skPictureBox
    Friend WithEvents btnClose As Components.tbButton
    Private WithEvents wbAddDevice As CoreCefSharp.BrowserTabUserControl
End Class
