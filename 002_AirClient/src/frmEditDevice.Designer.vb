Imports quameVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditDevice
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
        Me.txtRemark = New AirClient.tbTextBoxEx()
        Me.btnOk = New Components.tbButton()
        Me.btnCancel = New Components.tbButton()
        Me.btnClose = New Components.tbButton()
        Me.lblName = New CoreModule.skLabel()
        Me.lblRemark = New CoreModule.skLabel()
        Me.txtName = New CoreModule.skTextBoxNew()
        Me.lblNameTip = New CoreModule.skLabel()
        Me.lblRemarkTip = New CoreModule.skLabel()
        Me.SuspendLayout()
        '
        'txtRemark
        '
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Bounds = New System.Drawing.Rectangle(20, 140, 320, 23)
        '
        'btnOk
        '
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Bounds = New System.Drawing.Rectangle(180, 205, 75, 28)
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Bounds = New System.Drawing.Rectangle(265, 205, 75, 28)
        Me.btnCancel.Text = "Cancel"
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Bounds = New System.Drawing.Rectangle(335, 5, 19, 19)
        '
        'lblName
        '
        Me.lblName.Name = "lblName"
        Me.lblName.Bounds = New System.Drawing.Rectangle(20, 44, 320, 20)
        Me.lblName.Text = "Name"
        '
        'lblRemark
        '
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Bounds = New System.Drawing.Rectangle(20, 118, 320, 20)
        Me.lblRemark.Text = "Remark"
        '
        'txtName
        '
        Me.txtName.Name = "txtName"
        Me.txtName.Bounds = New System.Drawing.Rectangle(20, 66, 320, 23)
        '
        'lblNameTip
        '
        Me.lblNameTip.Name = "lblNameTip"
        Me.lblNameTip.Bounds = New System.Drawing.Rectangle(20, 92, 320, 18)
        Me.lblNameTip.Text = "The name shown in the device list"
        '
        'lblRemarkTip
        '
        Me.lblRemarkTip.Name = "lblRemarkTip"
        Me.lblRemarkTip.Bounds = New System.Drawing.Rectangle(20, 166, 320, 18)
        Me.lblRemarkTip.Text = "A note about the device"
        '
        'frmEditDevice
        '
        Me.ClientSize = New System.Drawing.Size(360, 250)
        Me.KeyPreview = True
        Me.Text = "Edit device"
        Me.Controls.Add(Me.lblRemarkTip)
        Me.Controls.Add(Me.lblNameTip)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblRemark)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtRemark)
        Me.Name = "frmEditDevice"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtRemark As AirClient.tbTextBoxEx
    Friend WithEvents btnOk As Components.tbButton
    Friend WithEvents btnCancel As Components.tbButton
    Friend WithEvents btnClose As Components.tbButton
    Friend WithEvents lblName As CoreModule.skLabel
    Friend WithEvents lblRemark As CoreModule.skLabel
    Friend WithEvents txtName As CoreModule.skTextBoxNew
    Friend WithEvents lblNameTip As CoreModule.skLabel
    Friend WithEvents lblRemarkTip As CoreModule.skLabel
End Class
