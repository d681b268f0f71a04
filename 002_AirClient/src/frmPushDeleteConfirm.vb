' Confirmation step for deleting a set of files from the selected devices. The constructor stores
' the files and devices, and InitControls builds the title from them and fills a one-column grid
' with each file path. OK shows the panel that holds the grid and passes the files to the current
' device's file object for deletion. Its callback raises OnPushSuccess. Cancel fades the form out
' and raises OnCancel, and logout closes it.
Imports Android = quameVik.Android
Imports quameVik.Android

Public Class frmPushDeleteConfirm
    Inherits AirClient.frmFilePushBase

    Private sPushTaskID As String
    Public Property PushTaskID As String
        Get
            Return Me.sPushTaskID
        End Get
        Set(value As String)
            Me.sPushTaskID = value
        End Set
    End Property

    Private tSelectedDevices As List(Of Android.AirDevice)
    Public Property SelectedDevices As List(Of Android.AirDevice)
        Get
            Return Me.tSelectedDevices
        End Get
        Set(value As List(Of Android.AirDevice))
            Me.tSelectedDevices = value
        End Set
    End Property

    Private lstFiles As List(Of AirFileArgs)
    Public Property Files As List(Of AirFileArgs)
        Get
            Return Me.lstFiles
        End Get
        Set(value As List(Of AirFileArgs))
            Me.lstFiles = value
        End Set
    End Property

    Private strStatus As String
    Private picLoading As quameVik.Components.tbPictureBox

#Region "Events"

    Public Event OnPushSuccess As EventHandler
    Public Event OnCancel As EventHandler

#End Region

#Region "Constructor"

    Public Sub New()

        ' 此调用是设计器所必需的。
        MyBase.New()
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Files and devices are assigned before InitializeComponent, so they are already in place
    ''' before any setup that reads them.
    ''' </summary>
    Public Sub New(ByVal filePush As IAirFilePush, ByVal lstFiles As List(Of Android.AirFileArgs), ByVal lstDevices As List(Of Android.AirDevice))
        MyBase.New()
        Files = lstFiles
        SelectedDevices = lstDevices

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' Gives Cancel and OK the border colours used on the file-selection step.
        Rescources.UpdateTabBorder(btnCancel, Colors.tabBorder_PushSelectFiles_btnDoNothing)
        Rescources.UpdateTabBorder(btnOK, Colors.tabBorder_PushSelectFiles_btnOK)


        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

#End Region

#Region "Initialization"

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Translations.UpdateFormRtl(Me)


        Me.Text = Me.FormTitleText
        Me.pnlMain.BorderColor = Colors.FilePushFormBorder
        ' With more than one device, the device part is the all-devices label; with one, it is
        ' that device's name followed by the count. For 3 files and one device named Tab, it reads
        ' the push word, 3, the to word, then Tab(1).
        Me.lblTitle.Text = String.Format(Translations.Strings.TransferMessage._Push + " {0} " + Translations.Strings.TransferMessage._to + " {1}", Me.Files.Count, IIf(Me.SelectedDevices.Count > 1, Translations.Strings.TransferMessage._AllDevices, String.Format(Me.SelectedDevices.Item(0).DeviceName & "(" & SelectedDevices.Count & ")")))
        Me.lblInfo.Text = Translations.Strings.ManageFileDialog._Confirm_Delete

        Me.picMain.Image = My.Resources.ResImages.transfer_delete

        InitDataGridView()

        Me.btnCancel.Text = Translations.Strings.BasicFunction._Btn_Cancel
        Me.btnOK.Text = Translations.Strings.BasicFunction._Btn_Start
        Me.lblFilesToDelete.Text = Translations.Strings.ManageFileDialog._Files_To_Be_Deleted
        Me.lblFileCount.Text = Translations.Strings.ManageFileDialog._LoadingFiles


    End Sub
#End Region

#Region "UI"
    Friend WithEvents dgvTask As tbDataGridViewEx
    Protected Sub InitDataGridView()
        ' With no files, no grid is built and FileCount is not assigned.
        If Files Is Nothing OrElse Files.Count <= 0 Then Return

        AddDownloadTask(Me.Files)
        FileCount = Me.Files.Count

    End Sub

    ''' <summary>
    ''' Appends every file in list order; no index is passed, so each row goes to the end of the
    ''' grid.
    ''' </summary>
    Public Sub AddDownloadTask(ByRef listTask As List(Of AirFileArgs), Optional ByVal blnInsertBegin As Boolean = False, Optional ByVal blnLoadFronDB As Boolean = False)

        For Each task As AirFileArgs In listTask
            AddDownloadTaskByItem(task, , blnLoadFronDB)
        Next

    End Sub
    ''' <summary>
    ''' The grid is made on the first call, headerless with one fill column, and each row keeps its
    ''' AirFileArgs in Tag. An index from 0 through the row count inserts there; anything else,
    ''' including the default -1, appends. With 4 rows, index 4 lands last and index 5 also appends.
    ''' </summary>
    Private Sub AddDownloadTaskByItem(ByVal item As AirFileArgs, Optional ByVal index As Integer = -1, Optional ByVal blnLoadFromDB As Boolean = False)
        ' The list of files sits above the progress line of the uploading panel.
        If Me.dgvTask Is Nothing Then
            Me.dgvTask = New tbDataGridViewEx() With {.Bounds = New Rectangle(3, 0, 425, 126), .AllowUserToAddRows = False, .RowHeadersVisible = False, .ColumnHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            Me.dgvTask.Columns.Add("colPath", "")
            Me.pnlUploading.Controls.Add(Me.dgvTask)
        End If
        Dim row As New DataGridViewRow() With {.Tag = item}
        row.CreateCells(Me.dgvTask, item.Path)
        If index >= 0 AndAlso index <= Me.dgvTask.Rows.Count Then Me.dgvTask.Rows.Insert(index, row) Else Me.dgvTask.Rows.Add(row)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        FadeClose()
        RaiseEvent OnCancel(Me, Nothing)
    End Sub

    Private Sub btnOK_Click() Handles btnOK.Click
        ' Without files the click does nothing and the form stays open.
        If Not Me.Files Is Nothing AndAlso Me.Files.Count > 0 Then
            FadeClose()
            '这里执行删除操作
            Me.StartLoading()

            Dim af As AirDeviceFile = AirMore.CurDevice.DeviceFile
            ' The device file object also goes in as the callback state. OnCallBack never inspects
            ' the result, so OnPushSuccess is raised whenever the callback fires.
            af.DeleteFilesListCallBack(Me.Files, New AsyncCallback(AddressOf OnCallBack), af)

        End If
    End Sub

    ''' <summary>
    ''' The grid was added to pnlUploading, so this swap shows the list of file paths in place of
    ''' the confirmation content.
    ''' </summary>
    Public Sub StartLoading()
        Me.pnlMain.Visible = False
        Me.pnlUploading.Visible = True
    End Sub

    Public Sub EndLoading()
        RaiseEvent OnPushSuccess(Me, Nothing)
    End Sub
    Private Sub OnCallBack(ByVal result As System.IAsyncResult)
        Me.EndLoading()
    End Sub
#End Region

    ''' <summary>
    ''' The close is routed through ExcuteOrInvoke, and the lambda ignores both of its arguments.
    ''' </summary>
    Protected Overloads Sub OnLogout(ByVal sender As Object, ByVal e As quameVik.Android.AirLogoutEventsArgs)
        Me.ExcuteOrInvoke(Sub(c, args)
                              Me.Close()
                          End Sub)
    End Sub

#Region "<缩放>"


    Private Sub Button_VisibleChanged(sender As Object, e As EventArgs)
    End Sub

#End Region

End Class
