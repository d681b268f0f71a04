<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNearbyNoDeviceGuide
    Inherits quameVik.Components.tbBaseGuiForm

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
        Me.lblMain = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblMain
        '
        Me.lblMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMain.BackColor = System.Drawing.Color.Transparent
        Me.lblMain.Font = New System.Drawing.Font("Microsoft YaHei", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblMain.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblMain.Location = New System.Drawing.Point(21, 80)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Padding = New System.Windows.Forms.Padding(5)
        Me.lblMain.Size = New System.Drawing.Size(235, 131)
        Me.lblMain.TabIndex = 3
        Me.lblMain.TabStop = True
        Me.lblMain.Text = "@linkToGetHelpUs"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmNearbyNoDeviceGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.ClientSize = New System.Drawing.Size(272, 293)
        Me.Controls.Add(Me.lblMain)
        Me.Name = "frmNearbyNoDeviceGuide"
        Me.ShowInTaskbar = False
        Me.Controls.SetChildIndex(Me.lblMain, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMain As System.Windows.Forms.LinkLabel

End Class
