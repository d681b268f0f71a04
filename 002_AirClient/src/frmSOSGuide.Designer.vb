<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSOSGuide
    Inherits frmAirBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSOSGuide))
        Me.lblSubTitle = New System.Windows.Forms.LinkLabel()
        Me.lblTitle = New System.Windows.Forms.LinkLabel()
        Me.picGuide = New System.Windows.Forms.PictureBox()
        Me.btnStart = New quameVik.Components.tbButton()
        CType(Me.picGuide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSubTitle
        '
        resources.ApplyResources(Me.lblSubTitle, "lblSubTitle")
        Me.lblSubTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblSubTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lblSubTitle.LinkArea = New System.Windows.Forms.LinkArea(0, 39)
        Me.lblSubTitle.LinkColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lblSubTitle.Name = "lblSubTitle"
        Me.lblSubTitle.UseCompatibleTextRendering = True
        Me.lblSubTitle.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lblTitle.LinkArea = New System.Windows.Forms.LinkArea(0, 1000)
        Me.lblTitle.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblTitle.LinkColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.UseCompatibleTextRendering = True
        Me.lblTitle.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        '
        'picGuide
        '
        resources.ApplyResources(Me.picGuide, "picGuide")
        Me.picGuide.Image = Global.AirClient.My.Resources.Resources.SOSGuide
        Me.picGuide.Name = "picGuide"
        Me.picGuide.TabStop = False
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        '
        'frmSOSGuide
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.lblSubTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picGuide)
        Me.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Name = "frmSOSGuide"
        CType(Me.picGuide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSubTitle As LinkLabel
    Friend WithEvents lblTitle As LinkLabel
    Friend WithEvents picGuide As PictureBox
    Friend WithEvents btnStart As quameVik.Components.tbButton
End Class
