Partial Public Class ucPushFileStep

    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler

    Private mApplication As IApplication
    Private mDevice As AirDevice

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

End Class
