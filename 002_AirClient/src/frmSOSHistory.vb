''' <summary>
''' The remote-support history window that frmShareCode keeps.
''' </summary>
Public Class frmSOSHistory
    Inherits Form
End Class
