<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareCode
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblShareCode = New System.Windows.Forms.Label()
        Me.txtCode = New AirClient.tbTextBoxEx()
        Me.btnSave = New quameVik.Components.tbButton()
        Me.btnHistory = New quameVik.Components.tbButton()
        Me.lnkHowToUse = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblShareCode
        '
        Me.lblShareCode.Location = New System.Drawing.Point(20, 16)
        Me.lblShareCode.Name = "lblShareCode"
        Me.lblShareCode.Size = New System.Drawing.Size(300, 20)
        Me.lblShareCode.Text = "Support code"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(20, 40)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(200, 26)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(230, 38)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 28)
        Me.btnSave.Text = "Connect"
        '
        'btnHistory
        '
        Me.btnHistory.Location = New System.Drawing.Point(330, 38)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(90, 28)
        Me.btnHistory.Text = "History"
        '
        'lnkHowToUse
        '
        Me.lnkHowToUse.Location = New System.Drawing.Point(20, 76)
        Me.lnkHowToUse.Name = "lnkHowToUse"
        Me.lnkHowToUse.Size = New System.Drawing.Size(300, 20)
        Me.lnkHowToUse.Text = "How to use"
        '
        'frmShareCode
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(455, 110)
        Me.Controls.Add(Me.lblShareCode)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnHistory)
        Me.Controls.Add(Me.lnkHowToUse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmShareCode"
        Me.ResumeLayout(False)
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
