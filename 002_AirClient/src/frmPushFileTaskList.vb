' Shows a device's file-push tasks as rows in a grid and forwards the user's add, select and back
' actions to the host through events. Rows are built per task by CreateTaskRow and carry the task
' in their Tag; the first cell is a checkbox when selection is allowed. Deletion reads the checked
' rows, confirms with the user if any task is unfinished, and hands the joined task IDs to
' DeleteDownTask on a thread-pool thread. AddTask and ThreadGetTask share mOpDelayControler:
' adding tasks marks it busy, and ThreadGetTask does nothing while it is busy.
Imports quameVik.Android
Imports System.Threading
Imports quameVik.Components

Public Class frmPushFileTaskList
    Inherits frmFilePushBase

    Protected Const COUNT_PER_PAGE = 7


    ''' <summary>
    ''' 添加任务点击事件
    ''' </summary>
    ''' <remarks></remarks>
    Event OnAddTask As EventHandler

    ''' <summary>
    ''' 选择任务
    ''' </summary>
    ''' <remarks></remarks>
    Event OnSelectTask As Action(Of FilePushTask)


    ''' <summary>
    ''' 返回事件
    ''' </summary>
    ''' <remarks></remarks>
    Event OnBack As EventHandler


    ''' <summary>
    ''' Holds the total passed to UpdateTask, which can be larger than the number of rows shown.
    ''' </summary>
    Protected mTaskCount As Integer '当前任务总数

    Private mHostForm As tbBaseGuiForm

    Friend WithEvents tbDataGridViewEx1 As New tbDataGridViewEx

    ''' <summary>
    ''' Without a push source, SetInterface leaves the title unchanged because it has no device
    ''' nickname to format.
    ''' </summary>
    Sub New()
        Me.InitializeComponent()
        Me.FilePush = Nothing
    End Sub
    Sub New(ByVal filePush As IAirFilePush)
        Me.InitializeComponent()
        Me.FilePush = filePush
    End Sub


    Private mBlnIsLoadDBEnd As Boolean

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        If Me.mFilePush IsNot Nothing Then
            Me.lblTitle.Text = String.Format(Me.GetLanguage("[{0}]Please Select Task List To Add File(s) To"), Me.mFilePush.DeviceNickName)
        End If

        Me.btnAddTask.Text = Me.GetLanguage("Add Task")
        Me.lblAddFileTitle.Text = Me.GetLanguage("Add File(s) to Task")

        Me.tbDataGridViewEx1.AllowUserToAddRows = False
        Me.tbDataGridViewEx1.Columns.Add("ci", Me.GetLanguage("Task ID"))
        Me.tbDataGridViewEx1.Columns.Add("ChooseTime", Me.GetLanguage("Choose Time"))
        Me.tbDataGridViewEx1.Columns.Add("FileCount", Me.GetLanguage("File Count"))
        Me.tbDataGridViewEx1.Columns.Add("ciScope", Me.GetLanguage("Scope"))
        Me.tbDataGridViewEx1.Columns.Add("ciStatus", Me.GetLanguage("Push Status"))
        Me.tbDataGridViewEx1.Columns.Add("ciProgress", Me.GetLanguage("Progress"))
        Me.tbDataGridViewEx1.Columns.Add("OpStatus", "")
        Me.tbDataGridViewEx1.Columns.Add("TaskRemark", "")

        ' The last two columns get a near-zero fill weight, so in fill mode they take almost no
        ' width yet still hold per-row values.
        Me.tbDataGridViewEx1.Columns(Me.tbDataGridViewEx1.Columns.Count - 2).FillWeight = 0.000001
        Me.tbDataGridViewEx1.Columns(Me.tbDataGridViewEx1.Columns.Count - 1).FillWeight = 0.000001


        AddHandler Me.btnAddTask.Click, AddressOf Me.btnAddTask_Click

      
    End Sub
    ''' <summary>
    ''' 创建新任务类型
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnAddTask_Click(sender As Object, e As EventArgs)
        RaiseEvent OnAddTask(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' 列表改变
    ''' </summary>
    ''' <param name="PageIndex"></param>
    ''' <remarks></remarks>
    Private Sub onListChange(PageIndex As Integer)
        Me.ClearSelection()
    End Sub
    ''' <summary>
    ''' 返回首页
    ''' </summary>
    ''' <remarks></remarks>
    Sub GotoFirstPage()
        Me.ucPageControl.GoToPage(1)
    End Sub


    Private Sub btnRefresh_Click(sender As Object, e As EventArgs)
        Me.FilePush.FlushTaskList()
    End Sub

    Private Sub btnDeleteTask_Click(sender As Object, e As EventArgs)
        ' A row counts as selected only if its first cell is a tbDataGridViewCheckBoxCell whose
        ' value is True; rows with other first cells are skipped.
        Dim listRow = (From p As DataGridViewRow In Me.tbDataGridViewEx1.Rows Where TypeOf p.Cells(0) Is tbDataGridViewCheckBoxCell AndAlso CBool(p.Cells(0).Value)).ToList()
        ' Rows with no Tag are dropped, so only rows built from a task can be deleted.
        Dim listTasks = (From p As DataGridViewRow In listRow Where p.Tag IsNot Nothing).Select(Function(p As DataGridViewRow) (CType(p.Tag, FilePushTask))).ToList()

        If listTasks.Count > 0 Then
            Dim sbr As New System.Text.StringBuilder
            Dim blnHasNotCompleteTask As Boolean
            For Each task In listTasks
                If Not task.Status = FilePushTaskStatus.Complete Then '只要有一个任务不是完成的
                    blnHasNotCompleteTask = True
                End If
                sbr.AppendLine(task.Task_ID)
            Next


            ' The prompt appears only when at least one selected task is not Complete; the default
            ' button is No, and answering No cancels the whole delete.
            If blnHasNotCompleteTask AndAlso
                   tbMessageBox.Show("A task or tasks is/are incomplete, are you sure you want to delete the task(s)?", "", MessageBoxButtons.YesNo, tbMessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            TaskOperationActivation()
            ' The IDs go to the worker as one string with one ID per line, so the grid is not read
            ' from another thread.
            Threading.ThreadPool.QueueUserWorkItem(AddressOf DeleteDownTask, sbr.ToString())

        End If
    End Sub

    Public Sub ThreadGetTask(strTaskID As String)
        ' While the delay controller is busy, for example right after AddTask, this call returns
        ' without doing anything.
        If Me.mOpDelayControler.IsBusy Then
            Exit Sub
        End If

        Me.mOpDelayControler.SetBusy(10)


        Dim ciindex = Me.tbDataGridViewEx1.Columns(0).Index

        ' The first column holds the task ID, so rows are matched by comparing its text with
        ' strTaskID.
        Dim listRow = (From p As DataGridViewRow In Me.tbDataGridViewEx1.Rows Where Not p.IsNewRow AndAlso p.Cells(ciindex).Value.ToString = strTaskID AndAlso p.Tag IsNot Nothing).ToList()

        If listRow.Count > 0 Then
            SyncLock Me

            End SyncLock
        End If
    End Sub
    ''' <summary>
    ''' 任务列表
    ''' 这个任务列表中拿到tasklist的数据 然后添加到列表中
    ''' 这种方式是传统添加文件
    ''' </summary>
    ''' <param name="listTask"></param>
    ''' <remarks></remarks>
    Public Sub AddTask(ByRef listTask As List(Of FilePushTask), Optional blnInsertBegin As Boolean = False, Optional blnLoadFronDB As Boolean = False)
        ' A null or empty list returns before SetBusy is reached, so the busy state is left
        ' unchanged.
        If listTask Is Nothing OrElse listTask.Count <= 0 Then
            Exit Sub
        End If

        For i = 0 To listTask.Count - 1
            ' Inserting task i at position i keeps the list's order at the top of the grid: A, B,
            ' C go to rows 0, 1, 2, ahead of the existing rows.
            If blnInsertBegin Then
                Me.AddDownloadTaskByItem(listTask(i), i, blnLoadFronDB)
            Else
                Me.AddDownloadTaskByItem(listTask(i), , blnLoadFronDB)
            End If
        Next

        ' Marks the controller busy after a batch so that ThreadGetTask calls arriving right after
        ' it are skipped.
        Me.mOpDelayControler.SetBusy()
    End Sub
    ''' <summary>
    ''' 添加任务列表元素
    ''' </summary>
    ''' <param name="info">任务</param>
    ''' <param name="index">指定下标  大于等于0 指定位置 小于0添加到末尾</param>
    ''' <remarks></remarks>
    Protected Overridable Sub AddDownloadTaskByItem(info As FilePushTask, Optional index As Integer = -1, Optional blnLoadFronDB As Boolean = False)
        If info Is Nothing Then Return
        Dim row As DataGridViewRow = Me.CreateTaskRow(info)
        ' Valid positions are 0 up to Rows.Count, and Count itself means the end. A negative or
        ' larger index appends instead: with 5 rows, index 7 adds the row as the sixth.
        If index >= 0 AndAlso index <= Me.tbDataGridViewEx1.Rows.Count Then Me.tbDataGridViewEx1.Rows.Insert(index, row) Else Me.tbDataGridViewEx1.Rows.Add(row)
    End Sub
    Public Overridable Sub UpdateTask(task As FilePushTask, intTotalTaskCount As Integer)
        MyBase.UpdateTask(task)
        ' The base class updates the row, and this stores the new overall total.
        Me.mTaskCount = intTotalTaskCount
    End Sub
    Private Sub chkSelectAll_ValueChanged(sender As Object, e As EventArgs)
        SelectAllTasks(Me.chkSelectAll.Value)
    End Sub

    Private Sub tbDataGridViewEx1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        ' RowIndex -1 is the header row, so only clicks on the checkbox column of a data row
        ' toggle it.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            Dim cell = Me.tbDataGridViewEx1.Rows(e.RowIndex).Cells(0)
            If TypeOf cell Is tbDataGridViewCheckBoxCell Then
                cell.Value = Not cell.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' 列表改变
    ''' </summary>
    ''' <param name="PageIndex"></param>
    ''' <remarks></remarks>
    Private Sub ucPageControl1_OnListChange(PageIndex As Integer)
        ' Checks are cleared on every page change, so a selection never carries over to rows on
        ' another page.
        Me.ClearSelection()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs)
        RaiseEvent OnBack(Me, New EventArgs)
    End Sub
    ''' <summary>
    ''' 清除所有选定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearSelection()
        ' Only checkbox cells are reset; rows whose first cell is of another type keep their
        ' value.
        For Each row As DataGridViewRow In Me.tbDataGridViewEx1.Rows
            Dim cell = row.Cells(0)
            If TypeOf cell Is tbDataGridViewCheckBoxCell Then
                cell.Value = False
            End If
        Next
    End Sub
    Private Sub BtnOpenLocation_Click(sender As Object, e As EventArgs)
        Me.FilePush.LoadLocalFolder()
    End Sub

End Class
