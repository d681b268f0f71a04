<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareCode
    Inherits quameVik.Components.tbBaseGuiForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

    Friend WithEvents btnSave As quameVik.Components.tbButton
    Friend WithEvents timAlterNicknameFocus As System.Windows.Forms.Timer
    Friend WithEvents txtCode As tbTextBoxEx
    Friend WithEvents picGuide As System.Windows.Forms.PictureBox
    Friend WithEvents lblShareCode As System.Windows.Forms.Label
    Friend WithEvents picSeperator As System.Windows.Forms.PictureBox
    Friend WithEvents picVerticalSeperator As System.Windows.Forms.PictureBox
    Friend WithEvents btnHistory As quameVik.Components.tbButton
    Friend WithEvents lnkHowToUse As System.Windows.Forms.LinkLabel
    Friend WithEvents picDown As quameVik.Components.tbAnimatePictureBox
    Friend WithEvents pnlExpired As quameVik.Components.tbPanel
    Friend WithEvents picExpiredWarnning As quameVik.Components.tbPictureBox
    Friend WithEvents lblExpire As System.Windows.Forms.Label
End Class
