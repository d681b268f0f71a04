Imports quameVik.Components

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSBDebugGuide
    Inherits AirClient.frmPngBase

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
        Me.pnlGuide = New quameVik.Components.tbPanel()
        Me.pnlPicGuides = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblTitle = New System.Windows.Forms.LinkLabel()
        Me.lblSubTitle = New System.Windows.Forms.LinkLabel()
        Me.btnclose = New quameVik.Components.tbButton()
        Me.btnPreviousPage = New quameVik.Components.tbButton()
        Me.btnNextPage = New quameVik.Components.tbButton()
        Me.pnlGuide.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGuide
        '
        Me.pnlGuide.Controls.Add(Me.pnlPicGuides)
        Me.pnlGuide.Location = New System.Drawing.Point(20, 70)
        Me.pnlGuide.Name = "pnlGuide"
        Me.pnlGuide.Size = New System.Drawing.Size(560, 250)
        '
        'pnlPicGuides
        '
        Me.pnlPicGuides.AutoScroll = True
        Me.pnlPicGuides.AutoScrollMinSize = New System.Drawing.Size(0, 1000)
        Me.pnlPicGuides.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPicGuides.Name = "pnlPicGuides"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(20, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "Turn on USB debugging"
        '
        'lblSubTitle
        '
        Me.lblSubTitle.AutoSize = True
        Me.lblSubTitle.Location = New System.Drawing.Point(20, 40)
        Me.lblSubTitle.Name = "lblSubTitle"
        Me.lblSubTitle.Text = "Settings > Developer options > USB debugging"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(510, 340)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(28, 28)
        '
        'btnPreviousPage
        '
        Me.btnPreviousPage.Location = New System.Drawing.Point(330, 340)
        Me.btnPreviousPage.Name = "btnPreviousPage"
        Me.btnPreviousPage.Size = New System.Drawing.Size(80, 28)
        Me.btnPreviousPage.Text = "Previous"
        '
        'btnNextPage
        '
        Me.btnNextPage.Location = New System.Drawing.Point(420, 340)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(80, 28)
        Me.btnNextPage.Text = "Next"
        '
        'frmUSBDebugGuide
        '
        Me.ClientSize = New System.Drawing.Size(600, 390)
        Me.Controls.Add(Me.pnlGuide)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblSubTitle)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnPreviousPage)
        Me.Controls.Add(Me.btnNextPage)
        Me.Name = "frmUSBDebugGuide"
        Me.pnlGuide.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlGuide As quameVik.Components.tbPanel
    Friend WithEvents pnlPicGuides As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSubTitle As System.Windows.Forms.LinkLabel
    Friend WithEvents btnclose As quameVik.Components.tbButton
    Friend WithEvents btnPreviousPage As quameVik.Components.tbButton
    Friend WithEvents btnNextPage As quameVik.Components.tbButton
End Class
