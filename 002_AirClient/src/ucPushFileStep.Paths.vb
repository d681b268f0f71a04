Partial Public Class ucPushFileStep

    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler

    Private mApplication As IApplication
    Private mDevice As AirDevice
    Private WithEvents tmrDevice As New Timer() With {.Interval = 1000}

    ''' <summary>
    ''' The paths chosen on the device.
    ''' </summary>
    Public ReadOnly Property Paths As New List(Of AirFileArgs)

    ''' <summary>
    ''' Binds the guide to the main window and the device whose paths are chosen.
    ''' </summary>
    Public Sub Initialize(ByVal application As IApplication, ByVal dev As AirDevice)
        Me.mApplication = application
        Me.mDevice = dev
    End Sub

    ''' <summary>
    ''' While the guide is on screen it waits for the device's answer.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        Me.tmrDevice.Enabled = Me.mDevice IsNot Nothing
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
        Me.tmrDevice.Stop()
        MyBase.OnHandleDestroyed(e)
    End Sub

    ''' <summary>
    ''' The paths picked on the device fill Paths and raise OnOK; an answer without paths raises OnCancel.
    ''' </summary>
    Private Sub tmrDevice_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDevice.Tick
        Dim lstPaths As List(Of String) = Me.mDevice.DeviceFile.TakePickedPaths()
        If lstPaths Is Nothing Then Return
        Me.tmrDevice.Stop()
        Me.Paths.AddRange(lstPaths.Select(Function(p) New AirFileArgs With {.Path = p}))
        If Me.Paths.Count > 0 Then RaiseEvent OnOK(Me, e) Else RaiseEvent OnCancel(Me, e)
    End Sub

End Class
