<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSOSWebPage
    Inherits quameVik.Components.tbBaseGuiForm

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

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTools = New quameVik.Components.tbPanel()
        Me.btnBack = New quameVik.Components.tbButton()
        Me.btnForward = New quameVik.Components.tbButton()
        Me.btnRefresh = New quameVik.Components.tbButton()
        Me.pnlContainer = New quameVik.Components.tbPanel()
        Me.pnlTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(4, 4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(30, 24)
        Me.btnBack.Text = "<"
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(38, 4)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(30, 24)
        Me.btnForward.Text = ">"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(72, 4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(64, 24)
        Me.btnRefresh.Text = "Refresh"
        '
        'pnlTools
        '
        Me.pnlTools.Controls.Add(Me.btnBack)
        Me.pnlTools.Controls.Add(Me.btnForward)
        Me.pnlTools.Controls.Add(Me.btnRefresh)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(800, 32)
        '
        'pnlContainer
        '
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Name = "pnlContainer"
        '
        'frmSOSWebPage
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlTools)
        Me.Name = "frmSOSWebPage"
        Me.pnlTools.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents pnlContainer As quameVik.Components.tbPanel
    Friend WithEvents lblInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTools As quameVik.Components.tbPanel
    Friend WithEvents btnRefresh As quameVik.Components.tbButton
    Friend WithEvents btnForward As quameVik.Components.tbButton
    Friend WithEvents btnBack As quameVik.Components.tbButton
    Friend WithEvents picOperation As System.Windows.Forms.PictureBox
End Class
