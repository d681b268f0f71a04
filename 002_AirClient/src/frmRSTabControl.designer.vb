<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRSTabControl
    Inherits quameVik.Components.tbBaseGuiForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    End Sub

    Friend WithEvents pnlTitle As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel1 As quameVik.CoreModule.skPanel
    Friend WithEvents btnMore As quameVik.CoreModule.skButton
    Friend WithEvents btnEdit As quameVik.CoreModule.skButton
    Friend WithEvents btnTitle As quameVik.CoreModule.skButton
    Friend WithEvents btnMirror As quameVik.Components.tbButton
    Friend WithEvents pnlInfo As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel3 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel4 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel5 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel2 As quameVik.CoreModule.skPanel
    Friend WithEvents lblKYKJVal As quameVik.CoreModule.skButton
    Friend WithEvents lblAZBBVal As quameVik.CoreModule.skButton
    Friend WithEvents lblFBLVal As quameVik.CoreModule.skButton
    Friend WithEvents lblCSVal As quameVik.CoreModule.skButton
    Friend WithEvents lblZKJVal As quameVik.CoreModule.skButton
    Friend WithEvents lblJXVal As quameVik.CoreModule.skButton
    Friend WithEvents lblKYKJ As quameVik.CoreModule.skButton
    Friend WithEvents lblFBL As quameVik.CoreModule.skButton
    Friend WithEvents lblAZBB As quameVik.CoreModule.skButton
    Friend WithEvents lblCS As quameVik.CoreModule.skButton
    Friend WithEvents lblZKJ As quameVik.CoreModule.skButton
    Friend WithEvents lblJX As quameVik.CoreModule.skButton
    Friend WithEvents picNoDevice As System.Windows.Forms.PictureBox
    Friend WithEvents lblNoDevice As quameVik.CoreModule.skLabel
    Friend WithEvents pnlExpired As quameVik.Components.tbPanel
    Friend WithEvents lblExpire As System.Windows.Forms.Label
    Friend WithEvents picExpiredWarnning As quameVik.Components.tbPictureBox
    Friend WithEvents pnlWinInfo As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel7 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel8 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel9 As quameVik.CoreModule.skPanel
    Friend WithEvents SkPanel10 As quameVik.CoreModule.skPanel
    Friend WithEvents txtSysModel As quameVik.CoreModule.skButton
    Friend WithEvents txtVerNum As quameVik.CoreModule.skButton
    Friend WithEvents txtSysType As quameVik.CoreModule.skButton
    Friend WithEvents txtSysName As quameVik.CoreModule.skButton
    Friend WithEvents txtManufacturer As quameVik.CoreModule.skButton
    Friend WithEvents txtDevName As quameVik.CoreModule.skButton
    Friend WithEvents lblSysModel As quameVik.CoreModule.skButton
    Friend WithEvents lblSysType As quameVik.CoreModule.skButton
    Friend WithEvents lblVerNum As quameVik.CoreModule.skButton
    Friend WithEvents lblSysName As quameVik.CoreModule.skButton
    Friend WithEvents lblManufacturer As quameVik.CoreModule.skButton
    Friend WithEvents lblDevName As quameVik.CoreModule.skButton
    Friend WithEvents txtSpace As quameVik.CoreModule.skButton
    Friend WithEvents txtMac As quameVik.CoreModule.skButton
    Friend WithEvents txtSysSpace As quameVik.CoreModule.skButton
    Friend WithEvents lblSpace As quameVik.CoreModule.skButton
    Friend WithEvents lblMac As quameVik.CoreModule.skButton
    Friend WithEvents lblSysSpace As quameVik.CoreModule.skButton
End Class
