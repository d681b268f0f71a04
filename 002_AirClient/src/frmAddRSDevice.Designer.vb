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
        Me.SuspendLayout()
        '
        'TbPanel1
        '
        Me.TbPanel1.Name = "TbPanel1"
        '
        'SkPictureBox1
        '
        Me.SkPictureBox1.Name = "SkPictureBox1"
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        '
        'frmAddRSDevice
        '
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
