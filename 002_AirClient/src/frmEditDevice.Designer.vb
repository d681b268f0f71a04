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
        '
        'btnOk
        '
        Me.btnOk.Name = "btnOk"
        '
        'btnCancel
        '
        Me.btnCancel.Name = "btnCancel"
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        '
        'lblName
        '
        Me.lblName.Name = "lblName"
        '
        'lblRemark
        '
        Me.lblRemark.Name = "lblRemark"
        '
        'txtName
        '
        Me.txtName.Name = "txtName"
        '
        'lblNameTip
        '
        Me.lblNameTip.Name = "lblNameTip"
        '
        'lblRemarkTip
        '
        Me.lblRemarkTip.Name = "lblRemarkTip"
        '
        'frmEditDevice
        '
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
