<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmInlineVNC
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnClose = New quameVik.Components.tbButton() With {.Text = "Close", .Dock = System.Windows.Forms.DockStyle.Bottom}
        Me.Controls.Add(Me.btnClose)
    End Sub

    Friend WithEvents btnOut As quameVik.Components.tbButton
    Friend WithEvents pnlBorder As Panel
    Friend WithEvents btnClose As quameVik.Components.tbButton
    Friend WithEvents pnlTools As quameVik.Components.tbPanel
    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents picIsOut As PictureBox
    Friend WithEvents btnIn As quameVik.Components.tbButton
    Friend WithEvents pnlIsOut As Panel
    Friend WithEvents lblIme As Label
    Friend WithEvents lblVideo As quameVik.Components.tbLabel
    Friend WithEvents lblTitle As Label
    Friend WithEvents pnlVoIP As Panel
    Friend WithEvents picSep As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblVoIPTIme As Label
    Friend WithEvents pnlRecordTime As Panel
    Friend WithEvents picRecordTime As PictureBox
    Friend WithEvents lblRecordTime As Label
    Friend WithEvents picRTC As quameVik.CoreModule.skButton
    Friend WithEvents btnModelName As quameVik.CoreModule.skButton
End Class
