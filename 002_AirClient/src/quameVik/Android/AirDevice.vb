Namespace Global.quameVik.Android

    ''' <summary>
    ''' A phone of the account, backed by its record in the DeviceHost. Name and Comment are saved
    ''' to the host when set.
    ''' </summary>
    Public Class AirDevice

        Private mRecord As DeviceRecord
        Private mDeviceFile As AirDeviceFile

        Public Event OnGetSOSCode As EventHandler(Of AirEventArgs)
        Public Event IsOnlineChanged As EventHandler(Of AirDeviceOnlineStatusArgs)

        Public Sub New(ByVal record As DeviceRecord)
            Me.mRecord = record
        End Sub

#Region "Properties"
        Public ReadOnly Property DeviceId As String
            Get
                Return Me.mRecord.Id
            End Get
        End Property

        ''' <summary>
        ''' The name the user gave the device.
        ''' </summary>
        Public Property Name As String
            Get
                Return Me.mRecord("name")
            End Get
            Set(value As String)
                Me.mRecord("name") = value
                Host.SetValue(Me.DeviceId, "name", value)
            End Set
        End Property

        ''' <summary>
        ''' The user's remark on the device.
        ''' </summary>
        Public Property Comment As String
            Get
                Return Me.mRecord("remark")
            End Get
            Set(value As String)
                Me.mRecord("remark") = value
                Host.SetValue(Me.DeviceId, "remark", value)
            End Set
        End Property

        ''' <summary>
        ''' The name shown for the device: its name, else its model, else its id.
        ''' </summary>
        Public ReadOnly Property DeviceName As String
            Get
                If Me.Name <> "" Then Return Me.Name
                If Me.mRecord("model") <> "" Then Return Me.mRecord("model")
                Return Me.DeviceId
            End Get
        End Property

        Public ReadOnly Property ClientId As String
            Get
                If Me.mRecord("client") <> "" Then Return Me.mRecord("client")
                Return Me.DeviceId
            End Get
        End Property

        Public ReadOnly Property UserID As String
            Get
                Return Me.mRecord("user")
            End Get
        End Property

        Public ReadOnly Property Online As Boolean
            Get
                Return Me.mRecord("online").ToLowerInvariant() <> "false"
            End Get
        End Property

        Public ReadOnly Property PlatformType As AirPlatformType
            Get
                Return If(Me.mRecord("platform").ToLowerInvariant() = "ios", AirPlatformType.iOS, AirPlatformType.Android)
            End Get
        End Property

        ''' <summary>
        ''' True for a device bound to the account.
        ''' </summary>
        Public ReadOnly Property IsValidate As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.DeviceId) AndAlso Me.UserID <> ""
            End Get
        End Property

        ''' <summary>
        ''' The remote support code last handed out by GetSOSCode ("" before).
        ''' </summary>
        Public ReadOnly Property SOSCode As String
            Get
                Return Me.mRecord("sos")
            End Get
        End Property

        Public ReadOnly Property DeviceFile As AirDeviceFile
            Get
                If Me.mDeviceFile Is Nothing Then Me.mDeviceFile = New AirDeviceFile(Me)
                Return Me.mDeviceFile
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Asks the service for the device's remote support code, then raises OnGetSOSCode.
        ''' </summary>
        Public Sub GetSOSCode()
            Me.mRecord("sos") = Host.GetSosCode(Me.DeviceId)
            RaiseEvent OnGetSOSCode(Me, New AirEventArgs(Me))
        End Sub

        ''' <summary>
        ''' The device's current screen from the service; Nothing when it sends none.
        ''' </summary>
        Public Function GetScreenImage() As Image
            Dim bytScreen As Byte() = Host.GetScreen(Me.DeviceId)
            If bytScreen Is Nothing Then Return Nothing
            Return Image.FromStream(New MemoryStream(bytScreen))
        End Function

        ''' <summary>
        ''' Takes the host's newer record; raises IsOnlineChanged when the online state changed.
        ''' </summary>
        Friend Sub Update(ByVal record As DeviceRecord)
            Dim blnWasOnline As Boolean = Me.Online
            Me.mRecord = record
            If blnWasOnline <> Me.Online Then RaiseEvent IsOnlineChanged(Me, New AirDeviceOnlineStatusArgs(Me, Me.Online))
        End Sub

        Public Overrides Function ToString() As String
            Return Me.DeviceName
        End Function

    End Class

    ''' <summary>
    ''' The device the client is working on.
    ''' </summary>
    Public Class AirMore
        Public Shared Property CurDevice As AirDevice
    End Class

    Public Module AirGlobal
        Public ReadOnly Property gCurrentDevice As AirDevice
            Get
                Return AirMore.CurDevice
            End Get
        End Property
    End Module

    ''' <summary>
    ''' A device's file push service: its task lists, shown through TaskListChanged.
    ''' </summary>
    Public Interface IAirFilePush
        ReadOnly Property DeviceNickName As String
        ''' <summary>
        ''' Reads the task lists again and raises TaskListChanged with them.
        ''' </summary>
        Sub FlushTaskList()
        Sub DeleteTask(ByVal strTaskID As String)
        ''' <summary>
        ''' Opens the folder on this computer that holds the device's files.
        ''' </summary>
        Sub LoadLocalFolder()
        Event TaskListChanged As EventHandler(Of AirEventArgs(Of List(Of Global.AirClient.FilePushTask)))
    End Interface

    ''' <summary>
    ''' File operations on a device's storage. Each runs on a pool thread and calls back there.
    ''' </summary>
    Public Class AirDeviceFile
        Implements IAirFilePush

        Private mDevice As AirDevice

        Public Event TaskListChanged As EventHandler(Of AirEventArgs(Of List(Of Global.AirClient.FilePushTask))) Implements IAirFilePush.TaskListChanged

        Public Sub New(ByVal dev As AirDevice)
            Me.mDevice = dev
        End Sub

        Public Sub FlushTaskList() Implements IAirFilePush.FlushTaskList
            Dim lstTasks As New List(Of Global.AirClient.FilePushTask)
            For Each r As DeviceRecord In Host.GetTasks(Me.mDevice.DeviceId)
                Dim status As Global.AirClient.FilePushTaskStatus = Global.AirClient.FilePushTaskStatus.Waiting
                [Enum].TryParse(r("status"), True, status)
                Dim intCount As Integer = 0
                Integer.TryParse(r("count"), intCount)
                lstTasks.Add(New Global.AirClient.FilePushTask With {.Task_ID = r.Id, .Status = status, .FileCount = intCount, .CurFileIndex = intCount, .FileName = r("file"), .ChooseTime = r("time"), .Scope = r("type"), .Paths = Host.GetTaskPaths(Me.mDevice.DeviceId, r.Id)})
            Next
            RaiseEvent TaskListChanged(Me, New AirEventArgs(Of List(Of Global.AirClient.FilePushTask))(lstTasks, Me.mDevice))
        End Sub

        Public Sub DeleteTask(ByVal strTaskID As String) Implements IAirFilePush.DeleteTask
            Host.DeleteTask(Me.mDevice.DeviceId, strTaskID)
        End Sub

        Public Sub LoadLocalFolder() Implements IAirFilePush.LoadLocalFolder
            Try
                Process.Start(Host.StorageFolder(Me.mDevice.DeviceId))
            Catch ex As System.ComponentModel.Win32Exception
                ' No file browser on this system.
            End Try
        End Sub

        ''' <summary>
        ''' The paths picked on the device for this computer, taken once; Nothing while none are picked.
        ''' </summary>
        Public Function TakePickedPaths() As List(Of String)
            Return Host.TakePickedPaths(Me.mDevice.DeviceId)
        End Function

        Public ReadOnly Property DeviceNickName As String Implements IAirFilePush.DeviceNickName
            Get
                Return Me.mDevice.DeviceName
            End Get
        End Property

        ''' <summary>
        ''' Deletes the files and folders on the device. The callback's AsyncState is an
        ''' AirDeleteFilesInfo whose State is the state passed here.
        ''' </summary>
        Public Sub DeleteFilesListCallBack(ByVal lstFiles As List(Of AirFileArgs), ByVal callback As AsyncCallback, ByVal state As Object)
            Dim info As New AirDeleteFilesInfo With {.Files = lstFiles, .State = state}
            Dim strId As String = Me.mDevice.DeviceId
            Task.Factory.StartNew(Sub(o)
                                      For Each item As AirFileArgs In info.Files
                                          Try
                                              If Not Host.Delete(strId, item.Path, item.IsDirectory, item.PathType = Global.AirClient.SystemFilePathType.Recursive) Then info.FailedFiles.Add(item)
                                          Catch ex As Exception
                                              info.FailedFiles.Add(item)
                                          End Try
                                      Next
                                  End Sub, info).ContinueWith(Sub(t) If callback IsNot Nothing Then callback(t))
        End Sub

        ''' <summary>
        ''' Sends a task list to the device. The callback's AsyncState is the state passed here.
        ''' </summary>
        Public Sub AddTransTaskList(ByVal strTaskID As String, ByVal strType As String, ByVal lstTasks As List(Of AirFileArgs), ByVal callback As AsyncCallback, ByVal state As Object)
            Dim lstPaths As List(Of String) = lstTasks.Select(Function(f) f.Path).ToList()
            Dim strId As String = Me.mDevice.DeviceId
            Task.Factory.StartNew(Sub(o) Host.AddTaskList(strId, strTaskID, strType, lstPaths), state).ContinueWith(Sub(t) If callback IsNot Nothing Then callback(t))
        End Sub

    End Class

    Public Class DeviceCmd
        ''' <summary>
        ''' Ends a push sent with AddTransTaskList and traces its outcome.
        ''' </summary>
        Public Shared Sub OnPushCallBack(ByVal result As IAsyncResult)
            Dim t As Task = TryCast(result, Task)
            If t IsNot Nothing AndAlso t.IsFaulted Then
                Trace.WriteLine("Push failed: " & t.Exception.InnerException.Message)
            Else
                Trace.WriteLine("Push sent")
            End If
        End Sub
    End Class

End Namespace
