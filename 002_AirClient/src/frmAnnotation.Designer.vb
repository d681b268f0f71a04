Imports quameVik.Components
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnnotation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents pnlSettings As System.Windows.Forms.Panel
    Friend WithEvents rdbWhite As quameVik.Components.tbRadioButton
    Friend WithEvents rdbYellow As quameVik.Components.tbRadioButton
    Friend WithEvents rdbGreen As quameVik.Components.tbRadioButton
    Friend WithEvents rdbBlue As quameVik.Components.tbRadioButton
    Friend WithEvents rdbRed As quameVik.Components.tbRadioButton
    Friend WithEvents btnSave As quameVik.Components.tbButton
    Friend WithEvents btnDone As quameVik.Components.tbButton
    Friend WithEvents tlpSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTools As System.Windows.Forms.Panel
    Friend WithEvents tlpTools As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUndo As quameVik.Components.tbButton
    Friend WithEvents rdbCircle As quameVik.Components.tbRadioButton
    Friend WithEvents rdbArrow As quameVik.Components.tbRadioButton
    Friend WithEvents rdbPen As quameVik.Components.tbRadioButton
    Friend WithEvents rdbText As quameVik.Components.tbRadioButton
    Friend WithEvents rdbRectangle As quameVik.Components.tbRadioButton
    Friend WithEvents btnDiscard As quameVik.Components.tbButton
    Friend WithEvents rdbBlack As quameVik.Components.tbRadioButton
    Friend WithEvents rdbGray As quameVik.Components.tbRadioButton
    Friend WithEvents rdbCyan As quameVik.Components.tbRadioButton
    Friend WithEvents rdbCustomize As quameVik.Components.tbRadioButton
End Class
