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
        Me.pnlEmojiGroup.AutoScroll = True
        Me.pnlEmojiGroup.Font = New System.Drawing.Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, 14.0!, System.Drawing.GraphicsUnit.Pixel)
        Me.pnlEmojiGroup.Location = New System.Drawing.Point(4, 46)
        Me.pnlEmojiGroup.Name = "pnlEmojiGroup"
        Me.pnlEmojiGroup.Size = New System.Drawing.Size(322, 182)
        '
        'pnlButton
        '
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(330, 40)
        '
        'cbAutoClose
        '
        Me.cbAutoClose.AutoSize = True
        Me.cbAutoClose.Location = New System.Drawing.Point(8, 234)
        Me.cbAutoClose.Name = "cbAutoClose"
        Me.cbAutoClose.Text = "Close after choosing"
        '
        'btnNature
        '
        Me.btnNature.Location = New System.Drawing.Point(50, 4)
        Me.btnNature.Name = "btnNature"
        Me.btnNature.Size = New System.Drawing.Size(42, 34)
        '
        'btnPeople
        '
        Me.btnPeople.Location = New System.Drawing.Point(4, 4)
        Me.btnPeople.Name = "btnPeople"
        Me.btnPeople.Size = New System.Drawing.Size(42, 34)
        '
        'btnObjects
        '
        Me.btnObjects.Location = New System.Drawing.Point(280, 4)
        Me.btnObjects.Name = "btnObjects"
        Me.btnObjects.Size = New System.Drawing.Size(42, 34)
        '
        'btnTravel
        '
        Me.btnTravel.Location = New System.Drawing.Point(234, 4)
        Me.btnTravel.Name = "btnTravel"
        Me.btnTravel.Size = New System.Drawing.Size(42, 34)
        '
        'btnActivity
        '
        Me.btnActivity.Location = New System.Drawing.Point(188, 4)
        Me.btnActivity.Name = "btnActivity"
        Me.btnActivity.Size = New System.Drawing.Size(42, 34)
        '
        'btnCelebration
        '
        Me.btnCelebration.Location = New System.Drawing.Point(142, 4)
        Me.btnCelebration.Name = "btnCelebration"
        Me.btnCelebration.Size = New System.Drawing.Size(42, 34)
        '
        'btnFood
        '
        Me.btnFood.Location = New System.Drawing.Point(96, 4)
        Me.btnFood.Name = "btnFood"
        Me.btnFood.Size = New System.Drawing.Size(42, 34)
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLine.Location = New System.Drawing.Point(0, 42)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(330, 1)
        '
        'frmEmoji
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(330, 260)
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
