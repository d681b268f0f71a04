''' <summary>
''' What a key (prompt) form shows: its message, its images and buttons, and the window it belongs to.
''' </summary>
Public Class IMKeyFormPara
    Public Property Parent As Form
    Public Property Msg As String
    Public Property MsgImgList As List(Of Image)
    Public Property BtnList As List(Of String)
End Class
