' Hosts the UcPushFileStep1 control for picking paths on an AirDevice and relays its OK and Cancel
' signals as this form's own events. The form's buttons reuse the same relay handlers. Paths is
' read straight from the control. Layout runs through InitControls, then SetInterface, then title
' and task-panel placement.
Imports quameVik.Android

Public Class frmAddPathFromDeviceConnecting
    Inherits frmAirBase
    Implements IAddPushDeletePathFrm

    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler
    Public Event OnBack As EventHandler


    Public Sub New(ByVal application As IApplication, ByVal dev As AirDevice)
        MyBase.New(application)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddHandler UcPushFileStep1.OnOK, AddressOf UcPushFileStep1_OnOK
        AddHandler UcPushFileStep1.OnCancel, AddressOf UcPushFileStep1_OnCancel
        ' Buttons share the control's handlers, and each relay raises with Me as sender, so
        ' subscribers always see this form whichever source fired.
        AddHandler btnOK.Click, AddressOf UcPushFileStep1_OnOK
        AddHandler btnCancel.Click, AddressOf UcPushFileStep1_OnCancel
        UcPushFileStep1.Initialize(application, dev)
    End Sub

    Private Sub UcPushFileStep1_OnOK(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnOK(Me, e)
    End Sub

    Private Sub UcPushFileStep1_OnCancel(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnCancel(Me, e)
    End Sub

    Public ReadOnly Property Paths As List(Of AirFileArgs) Implements IAddPushDeletePathFrm.Paths
        Get
            Return UcPushFileStep1.Paths
        End Get
    End Property


    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Me.SetInterface()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.SetTitleArea()
        Me.SetTaskHost()
    End Sub

    Private Sub SetTitleArea()
        'picTitle
        mCoordinate.SetValue(Me.picTitle, 0, 0, 9999, 100, enumWidthType.Absolute, enumHeightType.Absolute)
        mCoordinate.CenterObjectToContainer(Me.lblAddFileTitle, Me.picTitle)
        ' The separator's top depends on picTitle.Bottom, so the title must be placed first: a
        ' 100-high title at y 0 puts the separator at y 100.
        mCoordinate.SetValue(Me.picTopSeperator, 0, Me.picTitle.Bottom, 9999, 1, enumWidthType.Absolute, enumHeightType.Absolute)
    End Sub

    Private Sub SetTaskHost()
        ' y 101 sits just under the one-pixel separator; the fixed height of 504 is assigned after
        ' SetValue, overriding its percent height.
        mCoordinate.SetValue(Me.pnlTaskHost, 0, 101, 0, 0, enumWidthType.Percent, enumHeightType.Percent)
        Me.pnlTaskHost.Height = 504
    End Sub

    Private Sub OnStepChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

End Class
