<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPictureSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPictureSetting))
        Me.rdoAutoscale = New quameVik.CoreModule.skRadioButton()
        Me.rdoOriginalProportion = New quameVik.CoreModule.skRadioButton()
        Me.pnlSplit1 = New quameVik.CoreModule.skPanel()
        Me.pnlSplit2 = New quameVik.CoreModule.skPanel()
        Me.rdoHideWallpaper = New quameVik.CoreModule.skRadioButton()
        Me.rdoShowRemoteCursor = New quameVik.CoreModule.skRadioButton()
        Me.btnDefinition = New quameVik.CoreModule.skButton()
        Me.pnlDown = New quameVik.CoreModule.skPanel()
        Me.pnlRight = New quameVik.CoreModule.skPanel()
        Me.pnlUp = New quameVik.CoreModule.skPanel()
        Me.pnlLeft = New quameVik.CoreModule.skPanel()
        Me.SuspendLayout()
        '
        'rdoAutoscale
        '
        resources.ApplyResources(Me.rdoAutoscale, "rdoAutoscale")
        Me.rdoAutoscale.Name = "rdoAutoscale"
        Me.rdoAutoscale.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoOriginalProportion
        '
        resources.ApplyResources(Me.rdoOriginalProportion, "rdoOriginalProportion")
        Me.rdoOriginalProportion.Name = "rdoOriginalProportion"
        Me.rdoOriginalProportion.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlSplit1
        '
        resources.ApplyResources(Me.pnlSplit1, "pnlSplit1")
        Me.pnlSplit1.Name = "pnlSplit1"
        Me.pnlSplit1.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'pnlSplit2
        '
        resources.ApplyResources(Me.pnlSplit2, "pnlSplit2")
        Me.pnlSplit2.Name = "pnlSplit2"
        Me.pnlSplit2.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoHideWallpaper
        '
        resources.ApplyResources(Me.rdoHideWallpaper, "rdoHideWallpaper")
        Me.rdoHideWallpaper.Name = "rdoHideWallpaper"
        Me.rdoHideWallpaper.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'rdoShowRemoteCursor
        '
        resources.ApplyResources(Me.rdoShowRemoteCursor, "rdoShowRemoteCursor")
        Me.rdoShowRemoteCursor.Name = "rdoShowRemoteCursor"
        Me.rdoShowRemoteCursor.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
        '
        'btnDefinition
        '
        resources.ApplyResources(Me.btnDefinition, "btnDefinition")
        Me.btnDefinition.Name = "btnDefinition"
        Me.btnDefinition.Theme = quameVik.CoreModule.EnmControlTheme.WhiteTheme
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
        'ucPictureSetting
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.rdoAutoscale)
        Me.Controls.Add(Me.rdoOriginalProportion)
        Me.Controls.Add(Me.pnlSplit1)
        Me.Controls.Add(Me.pnlSplit2)
        Me.Controls.Add(Me.rdoHideWallpaper)
        Me.Controls.Add(Me.rdoShowRemoteCursor)
        Me.Controls.Add(Me.btnDefinition)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlUp)
        Me.Controls.Add(Me.pnlLeft)
        Me.Name = "ucPictureSetting"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdoAutoscale As quameVik.CoreModule.skRadioButton
    Friend WithEvents rdoOriginalProportion As quameVik.CoreModule.skRadioButton
    Friend WithEvents pnlSplit1 As quameVik.CoreModule.skPanel
    Friend WithEvents pnlSplit2 As quameVik.CoreModule.skPanel
    Friend WithEvents rdoHideWallpaper As quameVik.CoreModule.skRadioButton
    Friend WithEvents rdoShowRemoteCursor As quameVik.CoreModule.skRadioButton
    Friend WithEvents btnDefinition As quameVik.CoreModule.skButton
    Friend WithEvents pnlDown As quameVik.CoreModule.skPanel
    Friend WithEvents pnlRight As quameVik.CoreModule.skPanel
    Friend WithEvents pnlUp As quameVik.CoreModule.skPanel
    Friend WithEvents pnlLeft As quameVik.CoreModule.skPanel
End Class
