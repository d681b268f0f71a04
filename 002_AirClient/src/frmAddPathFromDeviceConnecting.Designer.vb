<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPathFromDeviceConnecting
    Inherits AirClient.frmAirBase

    'Form 重写了 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddPathFromDeviceConnecting))
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.lblAddFileTitle = New System.Windows.Forms.Label()
        Me.picTopSeperator = New System.Windows.Forms.PictureBox()
        Me.btnOK = New quameVik.Components.tbButton()
        Me.btnCancel = New quameVik.Components.tbButton()
        Me.pnlTaskHost = New quameVik.Components.tbPanel()
        Me.UcPushFileStep1 = New AirClient.ucPushFileStep()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTaskHost.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.Color.White
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(434, 100)
        Me.picTitle.TabIndex = 0
        Me.picTitle.TabStop = False
        '
        'lblAddFileTitle
        '
        Me.lblAddFileTitle.AutoEllipsis = True
        Me.lblAddFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAddFileTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblAddFileTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblAddFileTitle.Location = New System.Drawing.Point(118, 36)
        Me.lblAddFileTitle.Name = "lblAddFileTitle"
        Me.lblAddFileTitle.Size = New System.Drawing.Size(125, 30)
        Me.lblAddFileTitle.TabIndex = 0
        Me.lblAddFileTitle.Text = "Add File"
        '
        'picTopSeperator
        '
        Me.picTopSeperator.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.picTopSeperator.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTopSeperator.Image = Global.AirClient.My.Resources.Resources.seperator
        Me.picTopSeperator.Location = New System.Drawing.Point(0, 100)
        Me.picTopSeperator.Name = "picTopSeperator"
        Me.picTopSeperator.Size = New System.Drawing.Size(434, 1)
        Me.picTopSeperator.TabIndex = 5
        Me.picTopSeperator.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnOK.GrandientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.GrandientStartColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.btnOK.HighLightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(821, 636)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 36)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnCancel.GrandientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.GrandientStartColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.btnCancel.HighLightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(707, 636)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 36)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'pnlTaskHost
        '
        Me.pnlTaskHost.BackColor = System.Drawing.Color.White
        Me.pnlTaskHost.BorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.pnlTaskHost.Controls.Add(Me.UcPushFileStep1)
        Me.pnlTaskHost.Location = New System.Drawing.Point(0, 101)
        Me.pnlTaskHost.Name = "pnlTaskHost"
        Me.pnlTaskHost.Size = New System.Drawing.Size(434, 504)
        '
        'UcPushFileStep1
        '
        Me.UcPushFileStep1.BackColor = System.Drawing.Color.Transparent
        Me.UcPushFileStep1.Location = New System.Drawing.Point(-1, 0)
        Me.UcPushFileStep1.Name = "UcPushFileStep1"
        Me.UcPushFileStep1.Size = New System.Drawing.Size(827, 499)
        Me.UcPushFileStep1.TabIndex = 0
        '
        'frmAddPathFromDeviceConnecting
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(434, 680)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.picTopSeperator)
        Me.Controls.Add(Me.lblAddFileTitle)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.pnlTaskHost)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddPathFromDeviceConnecting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add File"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopSeperator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTaskHost.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picTitle As PictureBox
    Friend WithEvents lblAddFileTitle As Label
    Friend WithEvents picTopSeperator As PictureBox
    Friend WithEvents btnOK As quameVik.Components.tbButton
    Friend WithEvents btnCancel As quameVik.Components.tbButton
    Friend WithEvents pnlTaskHost As quameVik.Components.tbPanel
    Friend WithEvents UcPushFileStep1 As ucPushFileStep
End Class
