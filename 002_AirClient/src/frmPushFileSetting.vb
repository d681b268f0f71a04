''' <summary>
''' File-picking step of a push or delete task: files added through the path dialog are listed in
''' the grid; OK collects them into UploadingTasks and raises OnOK. The host or a derived form sends the tasks.
''' </summary>
Public Class frmPushFileSetting
    Inherits frmFilePushBase

    Protected pnlMain As New Panel() With {.Dock = DockStyle.Fill, .Padding = New Padding(10)}
    Protected dgvTask As New tbDataGridViewEx() With {.Dock = DockStyle.Fill}
    Protected btnAddFiles As New Button() With {.Text = "Add Files", .AutoSize = True}
    Protected btnSearch As New Button() With {.Text = "Search", .AutoSize = True}
    Protected btnOK As New Button() With {.Text = "OK", .AutoSize = True}
    Private mUploadingTasks As New List(Of AirFileArgs)

    Public Event OnOK As EventHandler

    Public Property TargetPath As String = "/"

    Public ReadOnly Property UploadingTasks As List(Of AirFileArgs)
        Get
            Return Me.mUploadingTasks
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Dim pnlButtons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        pnlButtons.Controls.AddRange(New Control() {Me.btnOK, Me.btnSearch, Me.btnAddFiles})
        Me.pnlMain.Controls.Add(Me.dgvTask)
        Me.pnlMain.Controls.Add(pnlButtons)
        Me.Controls.Add(Me.pnlMain)
        AddHandler Me.btnAddFiles.Click, AddressOf Me.btnAddFiles_Click
        AddHandler Me.btnOK.Click, AddressOf Me.btnOK_Click
        AddHandler Me.pnlMain.MouseWheel, AddressOf Me.pnlMain_MouseWheel
        AddHandler Me.dgvTask.CellButtonClick, AddressOf Me.dgvTask_CellButtonClick
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Me.InitDataGridView()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.btnAddFiles.Text = Me.GetLanguage("Add Files")
        Me.btnSearch.Text = Me.GetLanguage("Search")
        Me.btnOK.Text = Me.GetLanguage("OK")
    End Sub

    Protected Overridable Sub InitDataGridView()
        Me.dgvTask.AllowUserToAddRows = False
        Me.dgvTask.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTask.Columns.Clear()
        Me.dgvTask.Columns.Add("colPath", Me.GetLanguage("Path"))
        Me.dgvTask.Columns.Add("colScope", Me.GetLanguage("Scope"))
    End Sub

    ''' <summary>Opens the path dialog; its paths are added to the list on OK, and so are those its From Device and From Task give.</summary>
    Protected Overridable Sub btnAddFiles_Click(ByVal sender As Object, e As EventArgs)
        Using frm As New frmAddPathFromText()
            AddHandler frm.OnOK, Sub(c, args) Me.AddPaths(frm)
            AddHandler frm.OnCancel, Sub(c, args) frm.Close()
            AddHandler frm.OnAddFromDevice, Sub(c, args) Me.AddFromDevice(frm)
            AddHandler frm.OnAddFromTask, Sub(c, args) Me.AddFromTask(frm)
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Adds the dialog's paths to the list and closes it.</summary>
    Private Sub AddPaths(ByVal frm As IAddPushDeletePathFrm)
        For Each item As AirFileArgs In frm.Paths
            Me.AddDownloadTaskByItem(item)
        Next
        CType(frm, Form).Close()
    End Sub

    ''' <summary>The current device's connecting guide: the paths picked on the device are added on OK.</summary>
    Private Sub AddFromDevice(ByVal owner As Form)
        Using frm As New frmAddPathFromDeviceConnecting(AppContext.Mainform, AirMore.CurDevice)
            AddHandler frm.OnOK, Sub(c, args) Me.AddPaths(frm)
            AddHandler frm.OnCancel, Sub(c, args) frm.Close()
            frm.ShowDialog(owner)
        End Using
    End Sub

    ''' <summary>The current device's task list: the paths of the task chosen there are added.</summary>
    Private Sub AddFromTask(ByVal owner As Form)
        Using frm As New frmPushFileTaskList(AirMore.CurDevice.DeviceFile)
            AddHandler frm.OnSelectTask, Sub(task)
                                             For Each strPath As String In task.Paths
                                                 Me.AddDownloadTaskByItem(New AirFileArgs With {.Path = strPath})
                                             Next
                                             frm.Close()
                                         End Sub
            AddHandler frm.OnBack, Sub(c, args) frm.Close()
            frm.ShowDialog(owner)
        End Using
    End Sub

    ''' <summary>Collects the listed files into UploadingTasks.</summary>
    Protected Overridable Sub btnOK_Click(ByVal sender As Object, e As EventArgs)
        Me.mUploadingTasks = (From r As DataGridViewRow In Me.dgvTask.Rows Where TypeOf r.Tag Is AirFileArgs Select DirectCast(r.Tag, AirFileArgs)).ToList()
        RaiseEvent OnOK(Me, e)
    End Sub

    Protected Overridable Sub AddDownloadTaskByItem(ByVal item As AirFileArgs, Optional ByVal index As Integer = -1, Optional ByVal blnLoadFronDB As Boolean = False)
        If item Is Nothing Then Return
        Dim row As New DataGridViewRow()
        row.CreateCells(Me.dgvTask, item.Path, item.PathType.ToString())
        row.Tag = item
        If index >= 0 AndAlso index <= Me.dgvTask.Rows.Count Then Me.dgvTask.Rows.Insert(index, row) Else Me.dgvTask.Rows.Add(row)
    End Sub

    Protected Overridable Sub pnlMain_MouseWheel(ByVal sender As Object, e As MouseEventArgs)
        If Me.dgvTask.RowCount = 0 Then Return
        Dim intIndex As Integer = Me.dgvTask.FirstDisplayedScrollingRowIndex - Math.Sign(e.Delta)
        Me.dgvTask.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(Me.dgvTask.RowCount - 1, intIndex))
    End Sub

    ''' <summary>A row's button removes that file from the list.</summary>
    Protected Overridable Sub dgvTask_CellButtonClick(sender As Object, e As CellButtonEventArgs)
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.dgvTask.Rows.Count Then Me.dgvTask.Rows.RemoveAt(e.RowIndex)
    End Sub

End Class
