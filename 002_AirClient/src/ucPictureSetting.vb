' Holds a picture-settings panel as a single shared form created through GetInstance. It declares
' events for resolution adjustment, wallpaper hiding, remote-cursor display and definition
' selection, which hosting code can subscribe to.
Imports quameVik.CoreModule
Imports quameVik.Android


Public Class ucPictureSetting : Inherits skForm


#Region "单件实现 =================================================="

    Private Shared ReadOnly sc_Lock As New Object
    Private Shared sm_Instance As ucPictureSetting = Nothing

    ''' <summary>
    ''' Same double-checked locking as the other panels: the unlocked test is the fast path, and the
    ''' locked retest prevents duplicate construction. A disposed form is rebuilt, and dev is used
    ''' only when a form is constructed.
    ''' </summary>
    Public Shared Function GetInstance(dev As AirDevice) As ucPictureSetting

        If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

            SyncLock (sc_Lock)

                If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

                    sm_Instance = New ucPictureSetting(dev)

                End If

            End SyncLock

        End If

        Return sm_Instance

    End Function

#End Region


#Region "Window Designer"

    Public Event OnWinAdjustResolution As EventHandler
    Public Event OnWinHideWallpaper As EventHandler
    Public Event OnWinShowRemoteCursor As EventHandler
    ''' <summary>
    ''' Unlike the three plain EventHandler events above, this one carries a Boolean wrapped in
    ''' AirEventArgs.
    ''' </summary>
    Public Event OnWinDefinition As EventHandler(Of AirEventArgs(Of Boolean))

    Sub New(dev As AirDevice)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。


    End Sub
#End Region


#Region "Init"

    ''' <summary>
    ''' Calling the base keeps skForm's own layout initialization running.
    ''' </summary>
    Protected Overrides Sub InitLayout()
        MyBase.InitLayout()

    End Sub

    ''' <summary>
    ''' The base call preserves skForm's resize handling and lets SizeChanged subscribers still be
    ''' notified.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)


    End Sub
#End Region


#Region "画面设定"
    Private Sub rdoAutoscale_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub rdoOriginalProportion_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub rdoHideWallpaper_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub rdoShowRemoteCursor_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnDefinition_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Definition_OnWinDefinition(sender As Object, e As EventArgs)

    End Sub

    Private Sub Definition_VisibleChanged(sender As Object, e As EventArgs)

    End Sub

#End Region
End Class
