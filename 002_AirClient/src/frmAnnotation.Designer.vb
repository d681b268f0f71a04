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
        Me.pnlTools = New System.Windows.Forms.FlowLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 58, .BackColor = System.Drawing.Color.WhiteSmoke}
        Me.pnlSettings = New System.Windows.Forms.Panel()
        Me.rdbPen = New quameVik.Components.tbRadioButton() With {.Text = "Pen"}
        Me.rdbRectangle = New quameVik.Components.tbRadioButton() With {.Text = "Rectangle"}
        Me.rdbCircle = New quameVik.Components.tbRadioButton() With {.Text = "Circle"}
        Me.rdbArrow = New quameVik.Components.tbRadioButton() With {.Text = "Arrow"}
        Me.rdbText = New quameVik.Components.tbRadioButton() With {.Text = "Text"}
        Me.btnUndo = New quameVik.Components.tbButton() With {.Text = "Undo"}
        Me.btnDiscard = New quameVik.Components.tbButton() With {.Text = "Discard"}
        Me.btnSave = New quameVik.Components.tbButton() With {.Text = "Save"}
        Me.btnDone = New quameVik.Components.tbButton() With {.Text = "Done"}
        Me.rdbRed = New quameVik.Components.tbRadioButton() With {.Text = "Red", .ForeColor = System.Drawing.Color.Red, .Checked = True, .Dock = System.Windows.Forms.DockStyle.Fill}
        Me.pnlSettings.Controls.Add(Me.rdbRed)
        For Each ctl As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.rdbPen, Me.rdbRectangle, Me.rdbCircle, Me.rdbArrow, Me.rdbText, Me.pnlSettings, Me.btnUndo, Me.btnDiscard, Me.btnSave, Me.btnDone}
            ctl.Size = New System.Drawing.Size(64, 24)
            ctl.AutoSize = TypeOf ctl Is quameVik.Components.tbRadioButton
            Me.pnlTools.Controls.Add(ctl)
        Next
        Me.Controls.Add(Me.pnlTools)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.KeyPreview = True
        Me.DoubleBuffered = True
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
