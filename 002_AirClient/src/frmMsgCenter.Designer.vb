<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgCenter

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

    Friend WithEvents pnlContainer As quameVik.Components.tbPanel
    Friend WithEvents btnclose As quameVik.Components.tbButton
    Friend WithEvents btnmini As quameVik.Components.tbButton
    Friend WithEvents btnSetting As quameVik.Components.tbButton
    Friend WithEvents menuMain As quameVik.Components.tbContextMenuStrip
    Friend WithEvents btn_Setting As quameVik.Components.tbButton
    Friend WithEvents rdbUserCenter As quameVik.Components.tbRadioButton
    Friend WithEvents btnSNS As quameVik.Components.tbButton
    Friend WithEvents lblInTestMode As System.Windows.Forms.Label
    Friend WithEvents btnFeedBackLeft As quameVik.Components.tbButton
    Friend WithEvents btnConnectFailureGuide As quameVik.Components.tbButton
    Friend WithEvents tsmFloating As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNoDisturb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCompany As quameVik.Components.tbLabel
    Friend WithEvents lblNickname As quameVik.Components.tbLabel
    Friend WithEvents btnMax As quameVik.Components.tbButton
    Friend WithEvents pnlinterval As quameVik.CoreModule.skPanel
    Friend WithEvents btnWeb As quameVik.CoreModule.skButton
End Class
