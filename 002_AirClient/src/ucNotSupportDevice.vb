''' <summary>
''' A user control built in the designer, with only default construction and loading.
''' </summary>
Public Class ucNotSupportDevice
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)
    End Sub
End Class
