' Delete-file settings step built on the push-settings form, with the title and buttons relabelled
' for deletion. On OK, after the base handling, any uploading tasks are sent to the device as one
' task list under the parent task-list form's TaskID. The callback passes the result to
' DeviceCmd.OnPushCallBack and then closes that parent.
Imports Android = quameVik.Android
Imports quameVik.Android
Public Class frmPushDeleteSetting
    Inherits AirClient.frmPushFileSetting

#Region "Constructor"

    Public Sub New(ByVal application As IApplication)

        ' 此调用是设计器所必需的。

        MyBase.New()
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
#End Region

#Region "Initialization"

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
    End Sub

    Protected Overrides Sub SetInterface()
        Me.Text = Translations.Strings.BasicFunction._Delete_File
        MyBase.SetInterface()
        ' These are set after the base call, so they replace whatever text the base assigned.
        MyBase.btnAddFiles.Text = Translations.Strings.ManageFileDialog._Add_Files
        MyBase.btnSearch.Text = Translations.Strings.BasicFunction._Btn_Search
        MyBase.btnOK.Text = Translations.Strings.ManagePhotoDialog._Delete
    End Sub

    Protected Overrides Sub InitDataGridView()
        MyBase.InitDataGridView()
    End Sub
#End Region

#Region "DataGridView Events"

    Protected Overrides Sub btnOK_Click(ByVal sender As Object, e As EventArgs)
        MyBase.btnOK_Click(sender, e)

        If Me.UploadingTasks.Count > 0 Then
            ' ParentForm must be a frmPushDeleteTaskList, or the cast throws.
            Dim strTaskID As String = DirectCast(Me.ParentForm, frmPushDeleteTaskList).TaskID
            Dim af As AirDeviceFile = AirMore.CurDevice.DeviceFile

            af.AddTransTaskList(strTaskID, "FilePush", Me.UploadingTasks, New AsyncCallback(AddressOf OnCallBack), af)
        End If
    End Sub
    Private Sub OnCallBack(ByVal result As IAsyncResult)
        DeviceCmd.OnPushCallBack(result)
        ' BeginInvoke queues the close on the form's UI thread, because the callback may arrive on
        ' another thread.
        Me.BeginInvoke(New Action(Sub()
                                      Me.ParentForm.Close()
                                  End Sub))
    End Sub

    Protected Overrides Sub btnAddFiles_Click(ByVal sender As Object, e As EventArgs)
        MyBase.btnAddFiles_Click(sender, e)
    End Sub

    Protected Overrides Sub AddDownloadTaskByItem(ByVal item As AirFileArgs, Optional ByVal index As Integer = -1, Optional ByVal blnLoadFronDB As Boolean = False)
        MyBase.AddDownloadTaskByItem(item, index, blnLoadFronDB)
    End Sub
    ''' <summary>
    ''' These overrides are empty, so the base wheel and cell-button handling never run for this
    ''' form.
    ''' </summary>
    Protected Overrides Sub pnlMain_MouseWheel(ByVal sender As Object, e As MouseEventArgs)
    End Sub
    Protected Overrides Sub dgvTask_CellButtonClick(sender As Object, e As CellButtonEventArgs)
    End Sub
#End Region
End Class
