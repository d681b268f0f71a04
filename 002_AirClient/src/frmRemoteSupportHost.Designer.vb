<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRemoteSupportHost
    Inherits AirClient.frmAirBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnMini = New quameVik.Components.tbButton()
        Me.btnMax = New quameVik.Components.tbButton()
        Me.btnclose = New quameVik.Components.tbButton()
        Me.pnlMain = New quameVik.Components.tbPanel()
        Me.SuspendLayout()
        '
        'btnMini
        '
        Me.btnMini.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnMini.Location = New System.Drawing.Point(816, 4)
        Me.btnMini.Name = "btnMini"
        Me.btnMini.Size = New System.Drawing.Size(24, 24)
        Me.btnMini.Text = "_"
        '
        'btnMax
        '
        Me.btnMax.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnMax.Location = New System.Drawing.Point(844, 4)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(24, 24)
        Me.btnMax.Text = "[]"
        '
        'btnclose
        '
        Me.btnclose.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnclose.Location = New System.Drawing.Point(872, 4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(24, 24)
        Me.btnclose.Text = "X"
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.pnlMain.Location = New System.Drawing.Point(0, 32)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(900, 401)
        '
        'frmRemoteSupportHost
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(900, 433)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnMini)
        Me.Controls.Add(Me.btnMax)
        Me.Controls.Add(Me.btnclose)
        Me.Name = "frmRemoteSupportHost"
        Me.Text = "Remote Support"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlMain As quameVik.Components.tbPanel
    Friend WithEvents btnclose As quameVik.Components.tbButton
    Friend WithEvents btnMini As quameVik.Components.tbButton
    Friend WithEvents btnMax As quameVik.Components.tbButton
    Friend WithEvents btnShowDeviceInfo As quameVik.Components.tbButton
    Friend WithEvents picSeparator As PictureBox
    Friend WithEvents btnDeviceInfoIcon As quameVik.Components.tbButton
    Friend WithEvents lnkShowDeviceInfo As LinkLabel
    Friend WithEvents tltShowDeviceInfo As ToolTip
End Class
