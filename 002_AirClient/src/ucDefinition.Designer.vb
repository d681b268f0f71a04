<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDefinition
    Inherits quameVik.CoreModule.skForm

    'Form 重写 Dispose，以清理组件列表。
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDefinition))
        Me.rdoSmooth = New quameVik.CoreModule.skRadioButton()
        Me.rdoHighDefinition = New quameVik.CoreModule.skRadioButton()
        Me.rdoUltra = New quameVik.CoreModule.skRadioButton()
        Me.rdoConceptART = New quameVik.CoreModule.skRadioButton()
        Me.pnlDown = New quameVik.CoreModule.skPanel()
        Me.pnlRight = New quameVik.CoreModule.skPanel()
        Me.pnlUp = New quameVik.CoreModule.skPanel()
        Me.pnlLeft = New quameVik.CoreModule.skPanel()
        Me.SuspendLayout()
        '
        'rdoSmooth
        '
        resources.ApplyResources(Me.rdoSmooth, "rdoSmooth")
        Me.rdoSmooth.Name = "rdoSmooth"
        Me.rdoSmooth.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoHighDefinition
        '
        resources.ApplyResources(Me.rdoHighDefinition, "rdoHighDefinition")
        Me.rdoHighDefinition.Name = "rdoHighDefinition"
        Me.rdoHighDefinition.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoUltra
        '
        resources.ApplyResources(Me.rdoUltra, "rdoUltra")
        Me.rdoUltra.Name = "rdoUltra"
        Me.rdoUltra.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoConceptART
        '
        resources.ApplyResources(Me.rdoConceptART, "rdoConceptART")
        Me.rdoConceptART.Name = "rdoConceptART"
        Me.rdoConceptART.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlDown
        '
        resources.ApplyResources(Me.pnlDown, "pnlDown")
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlRight
        '
        resources.ApplyResources(Me.pnlRight, "pnlRight")
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlUp
        '
        resources.ApplyResources(Me.pnlUp, "pnlUp")
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlLeft
        '
        resources.ApplyResources(Me.pnlLeft, "pnlLeft")
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'ucDefinition
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.rdoSmooth)
        Me.Controls.Add(Me.rdoHighDefinition)
        Me.Controls.Add(Me.rdoUltra)
        Me.Controls.Add(Me.rdoConceptART)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlUp)
        Me.Controls.Add(Me.pnlLeft)
        Me.Name = "ucDefinition"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rdoConceptART As quameVik.CoreModule.skRadioButton
    Friend WithEvents rdoUltra As quameVik.CoreModule.skRadioButton
    Friend WithEvents rdoHighDefinition As quameVik.CoreModule.skRadioButton
    Friend WithEvents rdoSmooth As quameVik.CoreModule.skRadioButton
    Friend WithEvents pnlDown As quameVik.CoreModule.skPanel
    Friend WithEvents pnlRight As quameVik.CoreModule.skPanel
    Friend WithEvents pnlUp As quameVik.CoreModule.skPanel
    Friend WithEvents pnlLeft As quameVik.CoreModule.skPanel
End Class
