' Presents a picture-quality chooser as a single shared form, with four radio buttons, one per
' Definition value. Clicking a button asks ComponentMgr to switch to that definition. Each time
' the form becomes visible, the buttons are re-read from ComponentMgr.CurrentDefinition, so
' ComponentMgr stays the source of truth and the form only mirrors it.
Imports quameVik.CoreModule
Imports quameVik.Android

Public Class ucDefinition : Inherits skForm

#Region "单件实现 =================================================="

    Private Shared ReadOnly sc_Lock As New Object
    Private Shared sm_Instance As ucDefinition = Nothing

    ''' <summary>
    ''' Double-checked locking: the outer test skips the lock once a live instance exists, and the
    ''' inner retest stops two racing callers from both constructing. A disposed form is replaced,
    ''' and dev only matters when a new form is built.
    ''' </summary>
    Public Shared Function GetInstance(dev As AirDevice) As ucDefinition

        If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

            SyncLock (sc_Lock)

                If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

                    sm_Instance = New ucDefinition(dev)

                End If

            End SyncLock

        End If

        Return sm_Instance

    End Function

#End Region


#Region "Window Designer"


    Public Event OnWinDefinition As EventHandler

    Sub New(dev As AirDevice)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        RefreshLanguage()
        ' The clicks are wired here rather than through Handles clauses, so these four lines are
        ' what connect the buttons to ComponentMgr.
        AddHandler Me.rdoConceptART.Click, AddressOf Me.rdoConceptART_Click
        AddHandler Me.rdoUltra.Click, AddressOf Me.rdoUltra_Click
        AddHandler Me.rdoHighDefinition.Click, AddressOf Me.rdoHighDefinition_Click
        AddHandler Me.rdoSmooth.Click, AddressOf Me.rdoSmooth_Click


    End Sub


    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)

        ' Hiding the form also raises this event, so the resync is limited to showing.
        If Me.Visible Then SyncUI()

    End Sub
    Private Sub SyncUI()
        ' Each button's state is a direct comparison, so a CurrentDefinition outside these four
        ' values leaves every button unchecked.
        Me.rdoSmooth.Checked = ComponentMgr.CurrentDefinition = Definition.Smooth
        Me.rdoHighDefinition.Checked = ComponentMgr.CurrentDefinition = Definition.HighDefinition
        Me.rdoUltra.Checked = ComponentMgr.CurrentDefinition = Definition.Ultra
        Me.rdoConceptART.Checked = ComponentMgr.CurrentDefinition = Definition.ConceptART
    End Sub

#End Region


#Region "画面质量"

    Private Sub Definition_Changed(sender As Object, e As EventArgs)

    End Sub

    Private Sub rdoConceptART_Click(sender As Object, e As EventArgs)

        ComponentMgr.SwitchDefinition(Definition.ConceptART)

    End Sub
    Private Sub rdoUltra_Click(sender As Object, e As EventArgs)

        ComponentMgr.SwitchDefinition(Definition.Ultra)

    End Sub
    Private Sub rdoHighDefinition_Click(sender As Object, e As EventArgs)

        ComponentMgr.SwitchDefinition(Definition.HighDefinition)

    End Sub
    Private Sub rdoSmooth_Click(sender As Object, e As EventArgs)

        ComponentMgr.SwitchDefinition(Definition.Smooth)

    End Sub

#End Region

End Class
