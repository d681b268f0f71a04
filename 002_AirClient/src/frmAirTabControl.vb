''' <summary>
''' The tab window that hosts frmInlineVNC pages.
''' </summary>
Public Class frmAirTabControl
    Inherits Form
End Class
