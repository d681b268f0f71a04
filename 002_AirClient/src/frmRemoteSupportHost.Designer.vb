<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRemoteSupportHost
    Inherits AirClient.frmAirBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
