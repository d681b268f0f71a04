Imports quameVik.Android.ControlMobile
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActionMenu
    Inherits frmPngBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            MyBase.Dispose(disposing)
        Catch ex As Exception
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnScreenshot = New AirClient.tbMiddleCenterIconButton()
        Me.cmsSaveAS = New quameVik.Components.tbContextMenuStrip()
        Me.smiSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiSaveToClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSaveAS.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsSaveAS
        '
        Me.cmsSaveAS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiSaveAs, Me.smiSaveToClip})
        Me.cmsSaveAS.Name = "cmsSaveAS"
        '
        'smiSaveAs
        '
        Me.smiSaveAs.Name = "smiSaveAs"
        Me.smiSaveAs.Text = "Save as..."
        '
        'smiSaveToClip
        '
        Me.smiSaveToClip.Name = "smiSaveToClip"
        Me.smiSaveToClip.Text = "Copy to clipboard"
        '
        'btnScreenshot
        '
        Me.btnScreenshot.ContextMenuStrip = Me.cmsSaveAS
        Me.btnScreenshot.Location = New System.Drawing.Point(4, 4)
        Me.btnScreenshot.Name = "btnScreenshot"
        Me.btnScreenshot.Size = New System.Drawing.Size(92, 40)
        Me.btnScreenshot.Text = "Screenshot"
        '
        'frmActionMenu
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(100, 48)
        Me.ContextMenuStrip = Me.cmsSaveAS
        Me.Controls.Add(Me.btnScreenshot)
        Me.Name = "frmActionMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.cmsSaveAS.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents btnRotate As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnVideo As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnDefinition As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnScreenshot As AirClient.tbMiddleCenterIconButton
    Friend WithEvents cmsSaveAS As quameVik.Components.tbContextMenuStrip
    Friend WithEvents smiSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smiOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smiSaveToClip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRestart As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnZoomOut As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnLock As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnDown As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnUp As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnVolumn As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnZoomIn As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnAR As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnFileManagement As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnClipboard As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnQuality As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnVolumeUp As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnRotateTouch As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnFit As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnListening As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnVoIP As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnSafeMode As AirClient.tbMiddleCenterIconButton
    Friend WithEvents cmsQuality As quameVik.Components.tbContextMenuStrip
    Friend WithEvents tsmiHD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNew As AirClient.tbMiddleCenterIconButton
    Friend WithEvents btnKiosk As AirClient.tbMiddleCenterIconButton
End Class
