<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectFailedGuide
    Inherits frmAirBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponent()
        Me.picHowAuth = New System.Windows.Forms.PictureBox()
        Me.lblHowAuthContent = New System.Windows.Forms.LinkLabel()
        Me.btnRetry = New quameVik.Components.tbButton()
        CType(Me.picHowAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picHowAuth
        '
        Me.picHowAuth.BackColor = System.Drawing.Color.Transparent
        Me.picHowAuth.Location = New System.Drawing.Point(18, 9)
        Me.picHowAuth.Name = "picHowAuth"
        Me.picHowAuth.Size = New System.Drawing.Size(235, 144)
        Me.picHowAuth.TabIndex = 0
        Me.picHowAuth.TabStop = False
        '
        'lblHowAuthContent
        '
        Me.lblHowAuthContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowAuthContent.BackColor = System.Drawing.Color.Transparent
        Me.lblHowAuthContent.Font = New System.Drawing.Font("Microsoft YaHei", 10.0!)
        Me.lblHowAuthContent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblHowAuthContent.LinkArea = New System.Windows.Forms.LinkArea(17, 11)
        Me.lblHowAuthContent.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblHowAuthContent.Location = New System.Drawing.Point(21, 162)
        Me.lblHowAuthContent.Name = "lblHowAuthContent"
        Me.lblHowAuthContent.Padding = New System.Windows.Forms.Padding(3)
        Me.lblHowAuthContent.Size = New System.Drawing.Size(231, 57)
        Me.lblHowAuthContent.TabIndex = 2
        Me.lblHowAuthContent.TabStop = True
        Me.lblHowAuthContent.Text = "@Use web browser Safari, Chrome, Firefox ..."
        Me.lblHowAuthContent.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnRetry
        '
        Me.btnRetry.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRetry.BackColor = System.Drawing.Color.Transparent
        Me.btnRetry.ColorFill = System.Drawing.Color.Transparent
        Me.btnRetry.ColorFillSolid = System.Drawing.Color.Transparent
        Me.btnRetry.ColorStroke = System.Drawing.Color.Transparent
        Me.btnRetry.ColorTextEnabled = System.Drawing.Color.Empty
        Me.btnRetry.ColorTextHover = System.Drawing.Color.Empty
        Me.btnRetry.ColorTextPress = System.Drawing.Color.Empty
        Me.btnRetry.FillOpacity = 0.0!
        Me.btnRetry.Location = New System.Drawing.Point(44, 219)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Padding = New System.Windows.Forms.Padding(3)
        Me.btnRetry.Size = New System.Drawing.Size(168, 65)
        Me.btnRetry.StrokeOpacity = 0.0!
        Me.btnRetry.TabIndex = 3
        Me.btnRetry.TabStop = False
        Me.btnRetry.Visible = False
        '
        'frmConnectFailedGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BorderCorlor = System.Drawing.Color.Empty
        Me.ClientSize = New System.Drawing.Size(272, 293)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.lblHowAuthContent)
        Me.Controls.Add(Me.picHowAuth)
        Me.CornerSize = New System.Drawing.Size(0, 0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmConnectFailedGuide"
        Me.ShowInTaskbar = False
        Me.Controls.SetChildIndex(Me.picHowAuth, 0)
        Me.Controls.SetChildIndex(Me.lblHowAuthContent, 0)
        Me.Controls.SetChildIndex(Me.btnRetry, 0)
        CType(Me.picHowAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHowAuth As System.Windows.Forms.PictureBox
    Friend WithEvents lblHowAuthContent As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRetry As quameVik.Components.tbButton
End Class
