Imports quameVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmoji
    Inherits frmPngBase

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlEmojiGroup = New Panel()
        Me.pnlButton = New Panel()
        Me.cbAutoClose = New Components.tbCheckBox()
        Me.btnNature = New tbMiddleCenterIconButton()
        Me.btnPeople = New tbMiddleCenterIconButton()
        Me.btnObjects = New tbMiddleCenterIconButton()
        Me.btnTravel = New tbMiddleCenterIconButton()
        Me.btnActivity = New tbMiddleCenterIconButton()
        Me.btnCelebration = New tbMiddleCenterIconButton()
        Me.btnFood = New tbMiddleCenterIconButton()
        Me.pnlLine = New Panel()
        Me.SuspendLayout()
        '
        'pnlEmojiGroup
        '
        Me.pnlEmojiGroup.Name = "pnlEmojiGroup"
        '
        'pnlButton
        '
        Me.pnlButton.Name = "pnlButton"
        '
        'cbAutoClose
        '
        Me.cbAutoClose.Name = "cbAutoClose"
        '
        'btnNature
        '
        Me.btnNature.Name = "btnNature"
        '
        'btnPeople
        '
        Me.btnPeople.Name = "btnPeople"
        '
        'btnObjects
        '
        Me.btnObjects.Name = "btnObjects"
        '
        'btnTravel
        '
        Me.btnTravel.Name = "btnTravel"
        '
        'btnActivity
        '
        Me.btnActivity.Name = "btnActivity"
        '
        'btnCelebration
        '
        Me.btnCelebration.Name = "btnCelebration"
        '
        'btnFood
        '
        Me.btnFood.Name = "btnFood"
        '
        'pnlLine
        '
        Me.pnlLine.Name = "pnlLine"
        '
        'frmEmoji
        '
        Me.Controls.Add(Me.pnlLine)
        Me.Controls.Add(Me.btnFood)
        Me.Controls.Add(Me.btnCelebration)
        Me.Controls.Add(Me.btnActivity)
        Me.Controls.Add(Me.btnTravel)
        Me.Controls.Add(Me.btnObjects)
        Me.Controls.Add(Me.btnPeople)
        Me.Controls.Add(Me.btnNature)
        Me.Controls.Add(Me.cbAutoClose)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlEmojiGroup)
        Me.Name = "frmEmoji"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlEmojiGroup As Panel
    Friend WithEvents pnlButton As Panel
    Friend WithEvents cbAutoClose As Components.tbCheckBox
    Friend WithEvents btnNature As tbMiddleCenterIconButton
    Friend WithEvents btnPeople As tbMiddleCenterIconButton
    Friend WithEvents btnObjects As tbMiddleCenterIconButton
    Friend WithEvents btnTravel As tbMiddleCenterIconButton
    Friend WithEvents btnActivity As tbMiddleCenterIconButton
    Friend WithEvents btnCelebration As tbMiddleCenterIconButton
    Friend WithEvents btnFood As tbMiddleCenterIconButton
    Friend WithEvents pnlLine As Panel
End Class
