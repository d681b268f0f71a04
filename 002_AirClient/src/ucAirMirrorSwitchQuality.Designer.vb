<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAirMirrorSwitchQuality
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rdbHD = New quameVik.Components.tbRadioButton()
        Me.lblTitle = New quameVik.Components.tbLabel()
        Me.btnCancel = New quameVik.Components.tbButton()
        Me.btnOK = New quameVik.Components.tbButton()
        Me.rdbSD = New quameVik.Components.tbRadioButton()
        Me.rdbLD = New quameVik.Components.tbRadioButton()
        Me.SuspendLayout()
        '
        'rdbHD
        '
        Me.rdbHD.BackColor = System.Drawing.Color.Transparent
        Me.rdbHD.BackImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbHD.CheckedImage = Global.AirClient.My.Resources.Resources.radiobtn_checked
        Me.rdbHD.HoverImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbHD.Image = Global.AirClient.My.Resources.Resources.radiobtn_unchecked
        Me.rdbHD.Location = New System.Drawing.Point(213, 71)
        Me.rdbHD.Name = "rdbHD"
        Me.rdbHD.Size = New System.Drawing.Size(121, 28)
        Me.rdbHD.TabIndex = 11
        Me.rdbHD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdbHD.TextPadding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.EnabledVisualEffect = False
        Me.lblTitle.Location = New System.Drawing.Point(23, 10)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(295, 48)
        Me.lblTitle.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnCancel.DisabledImage = Global.AirClient.My.Resources.Resources.bt_join_cancel_disabled
        Me.btnCancel.DrawBorder = False
        Me.btnCancel.Image = Global.AirClient.My.Resources.Resources.bt_join_cancel__normal
        Me.btnCancel.Location = New System.Drawing.Point(200, 226)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.btnCancel.Size = New System.Drawing.Size(95, 38)
        Me.btnCancel.State = quameVik.Components.tbButton.StateType.Normal
        Me.btnCancel.TabIndex = 12
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnOK.DisabledImage = Global.AirClient.My.Resources.Resources.bt_join_setting_disabled
        Me.btnOK.DrawBorder = False
        Me.btnOK.Image = Global.AirClient.My.Resources.Resources.btn_scree_okadd
        Me.btnOK.Location = New System.Drawing.Point(95, 226)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.btnOK.Size = New System.Drawing.Size(95, 38)
        Me.btnOK.State = quameVik.Components.tbButton.StateType.Normal
        Me.btnOK.TabIndex = 13
        '
        'rdbSD
        '
        Me.rdbSD.BackColor = System.Drawing.Color.Transparent
        Me.rdbSD.BackImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbSD.CheckedImage = Global.AirClient.My.Resources.Resources.radiobtn_checked
        Me.rdbSD.HoverImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbSD.Image = Global.AirClient.My.Resources.Resources.radiobtn_unchecked
        Me.rdbSD.Location = New System.Drawing.Point(213, 130)
        Me.rdbSD.Name = "rdbSD"
        Me.rdbSD.Size = New System.Drawing.Size(121, 30)
        Me.rdbSD.TabIndex = 14
        Me.rdbSD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdbSD.TextPadding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        '
        'rdbLD
        '
        Me.rdbLD.BackColor = System.Drawing.Color.Transparent
        Me.rdbLD.BackImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbLD.CheckedImage = Global.AirClient.My.Resources.Resources.radiobtn_checked
        Me.rdbLD.HoverImage = Global.AirClient.My.Resources.Resources._default
        Me.rdbLD.Image = Global.AirClient.My.Resources.Resources.radiobtn_unchecked
        Me.rdbLD.Location = New System.Drawing.Point(213, 190)
        Me.rdbLD.Name = "rdbLD"
        Me.rdbLD.Size = New System.Drawing.Size(121, 30)
        Me.rdbLD.TabIndex = 14
        Me.rdbLD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdbLD.TextPadding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        '
        'ucAirMirrorSwitchQuality
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.rdbLD)
        Me.Controls.Add(Me.rdbSD)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rdbHD)
        Me.Controls.Add(Me.lblTitle)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "ucAirMirrorSwitchQuality"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdbHD As quameVik.Components.tbRadioButton
    Friend WithEvents lblTitle As quameVik.Components.tbLabel
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents rdbSD As quameVik.Components.tbRadioButton
    Friend WithEvents rdbLD As quameVik.Components.tbRadioButton
End Class
