''' <summary>
''' The mirror window: a frmMsgCenter whose user-centre click never refreshes the browser.
''' </summary>
Public Class frmMirror
    Inherits frmMsgCenter

    Public Sub New(ByVal socket As AirSocket)
        MyBase.New(socket)
    End Sub

End Class
