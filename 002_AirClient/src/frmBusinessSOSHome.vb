''' <summary>
''' The remote-support home page that frmRemoteSupportHost keeps.
''' </summary>
Public Class frmBusinessSOSHome
    Inherits Form
End Class
