<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLogin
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

    'Note: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.niTray = New System.Windows.Forms.NotifyIcon()
        Me.components.Add(Me.niTray)
        '
        'niTray
        '
        Me.niTray.Icon = Global.AirClient.My.Resources.Resources.ICON緩存
        Me.niTray.Visible = True
        '
        'frmLogin
        '
        Me.ClientSize = New System.Drawing.Size(919, 500)
        Me.DoubleBuffered = True
        Me.Name = "frmLogin"
        Me.ResumeLayout(False)

    End Sub

#Region "Community Menu"

    Friend WithEvents pnlIntroduce As AirClient.tbMoveCloudPanel

    Friend WithEvents pnlOperation As quameVik.Components.tbPanel

#End Region

#Region "Tray Icon"

    Friend WithEvents niTray As System.Windows.Forms.NotifyIcon

    Friend WithEvents cmsMain As quameVik.CoreModule.skContextMenuStrip

    Friend WithEvents tsmiCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSingout As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMainWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSeperator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSeperator2 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents tsmiSilentMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEncription As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "Timer"

    Private WithEvents tmrTimer1 As System.Windows.Forms.Timer

#End Region

#Region "Delete File"

    Friend WithEvents bgwDeleteFile As System.ComponentModel.BackgroundWorker

#End Region

#Region "Feedback"

    Friend WithEvents tsmiFeedback As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents bgwFeedback As System.ComponentModel.BackgroundWorker

#End Region

#Region "Floating Form"

    Friend WithEvents tsmiFloatingForm As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "Clear All"

    Friend WithEvents tsmClearAll As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "Timer"

    Friend WithEvents tmrTimer2 As System.Windows.Forms.Timer

#End Region

End Class
