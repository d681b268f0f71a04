' Provides a screen-selection panel as one shared form, built from the device and the index of the
' current screen, and declares an OnWinScreenChange event for subscribers.
Imports quameVik.CoreModule
Imports quameVik.Android


Public Class ucWinScreens : Inherits skForm


#Region "单件实现 =================================================="

    Private Shared ReadOnly sc_Lock As New Object
    Private Shared sm_Instance As ucWinScreens = Nothing

    ''' <summary>
    ''' Like dev, intCurrentScreen reaches the constructor only when no live instance exists. Later
    ''' calls return the existing form unchanged, whatever index they pass.
    ''' </summary>
    Public Shared Function GetInstance(dev As AirDevice, intCurrentScreen As Int32) As ucWinScreens

        If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

            SyncLock (sc_Lock)

                If sm_Instance Is Nothing OrElse sm_Instance.IsDisposed() Then

                    sm_Instance = New ucWinScreens(dev, intCurrentScreen)

                End If

            End SyncLock

        End If

        Return sm_Instance

    End Function

#End Region


#Region "Window Designer"

    Public Event OnWinScreenChange As EventHandler

    Sub New(dev As AirDevice, intCurrentScreen As Int32)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。


    End Sub

#End Region


#Region "职责"

    Protected Overrides Sub InitLayout()
        MyBase.InitLayout()

    End Sub


#End Region


    Private Sub SkScreen_OnWinScreenChange(sender As Object, e As EventArgs)

    End Sub
End Class
