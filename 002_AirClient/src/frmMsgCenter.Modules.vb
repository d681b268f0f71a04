Imports quameVik.Android

''' <summary>
''' The modules of the sidebar that have no Goto method of their own open their screens here, for
''' the device selected in the device list.
''' </summary>
Partial Public Class frmMsgCenter

    Public Sub GotoAddRSDevice()
        frmAddRSDevice.GetInstance().Show(Me)
    End Sub

    Public Sub GotoEditDevice(ByVal device As AirDevice)
        If device Is Nothing Then Return
        frmEditDevice.GetInstance(device).ShowDialog(Me)
    End Sub

    Public Sub GotoRemoteSupport(ByVal device As AirDevice)
        Dim frm As New frmRemoteSupportHost(Me)
        frm.Show(Me)
    End Sub

    Public Sub GotoNearby()
        Dim frm As New frmNearbyDeviceListview(Me.User)
        frm.Show(Me)
    End Sub

    Public Sub GotoDeleteFiles(ByVal device As AirDevice)
        Dim frm As New frmPushDeleteStartPush()
        frm.Show(Me)
    End Sub

End Class
