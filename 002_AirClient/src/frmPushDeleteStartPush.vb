' Delete wizard built on the push wizard. It relabels the three step headers as file, device and
' confirm.
Imports Android = quameVik.Android
Public Class frmPushDeleteStartPush
    Inherits AirClient.frmPushFileStartPush

    Public Sub New()

        ' 此调用是设计器所必需的。
        MyBase.New()
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

#Region "Inh"

#Region "初始化"

    Protected Overrides Sub InitControls()
        MyBase.InitControls()

    End Sub
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        '选择设备
        Me.SetHeaderText(1, Translations.Strings.ManageFileDialog._Select_Device)
        '选择文件 --> 设置文件
        Me.SetHeaderText(0, Translations.Strings.ManagePhotoDialog._Select_Files)
        '确认 --> 删除列表
        Me.SetHeaderText(2, Translations.Strings.ManagePhotoDialog._Confirm)

        ' Only the device and confirm steps are numbered; the settings step shows a symbol
        ' instead.
        SelectDeviceControl.CircleText = "1"
        SettingControl.CircleText = "♪"
        uploadingControl.CircleText = "2"

    End Sub
#End Region

#End Region

End Class
