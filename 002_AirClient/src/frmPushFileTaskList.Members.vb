Partial Public Class frmPushFileTaskList

    ''' <summary>
    ''' The device's tasks as last reported by TaskListChanged; the grid shows one page of them.
    ''' </summary>
    Private mlstTasks As New List(Of FilePushTask)

    ''' <summary>
    ''' Places the grid, wires the buttons and follows the device's task list.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Me.tbDataGridViewEx1.Dock = DockStyle.Fill
        Me.tbDataGridViewEx1.RowHeadersVisible = False
        Me.tbDataGridViewEx1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.pnlTaskTop.Controls.Add(Me.tbDataGridViewEx1)
        Me.ucPageControl.Bounds = New Rectangle(Me.pnlTaskBottom.Width - 280, 0, 276, Me.pnlTaskBottom.Height)
        ' The tool buttons sit in the tools bar, beside Select All.
        Me.btnRefresh.Top = (Me.pnlTools.Height - Me.btnRefresh.Height) \ 2
        Me.btnDeleteTask.Top = Me.btnRefresh.Top
        AddHandler Me.btnRefresh.Click, AddressOf Me.btnRefresh_Click
        AddHandler Me.btnDeleteTask.Click, AddressOf Me.btnDeleteTask_Click
        AddHandler Me.btnBack.Click, AddressOf Me.BtnBack_Click
        AddHandler Me.picOperation.Click, AddressOf Me.BtnOpenLocation_Click
        AddHandler Me.chkSelectAll.ValueChanged, AddressOf Me.chkSelectAll_ValueChanged
        AddHandler Me.tbDataGridViewEx1.CellContentClick, AddressOf Me.tbDataGridViewEx1_CellContentClick
        AddHandler Me.ucPageControl.OnPageChanged, AddressOf Me.ShowPage
        MyBase.OnLoad(e)
        If Me.mFilePush IsNot Nothing Then
            AddHandler Me.mFilePush.TaskListChanged, AddressOf Me.OnTaskListChanged
            Me.mFilePush.FlushTaskList()
        End If
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        If Me.mFilePush IsNot Nothing Then RemoveHandler Me.mFilePush.TaskListChanged, AddressOf Me.OnTaskListChanged
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub OnTaskListChanged(ByVal sender As Object, ByVal e As AirEventArgs(Of List(Of FilePushTask)))
        Me.ExcuteOrInvoke(Sub(c, args)
                              Me.mlstTasks = e.Value
                              Me.ucPageControl.TotalPageCount = Math.Max(1, (Me.mlstTasks.Count + COUNT_PER_PAGE - 1) \ COUNT_PER_PAGE)
                              Me.ShowPage(Math.Min(Math.Max(1, Me.ucPageControl.CurrentPage), Me.ucPageControl.TotalPageCount))
                          End Sub)
    End Sub

    ''' <summary>
    ''' Shows page intPage (1-based) of the tasks.
    ''' </summary>
    Private Sub ShowPage(ByVal intPage As Integer)
        Me.ucPageControl.CurrentPage = intPage
        Me.tbDataGridViewEx1.Rows.Clear()
        Me.chkSelectAll.Value = False
        Me.AddTask(Me.mlstTasks.Skip((intPage - 1) * COUNT_PER_PAGE).Take(COUNT_PER_PAGE).ToList())
        Me.mTaskCount = Me.mlstTasks.Count
        Me.btnDeleteTask.Enabled = Me.tbDataGridViewEx1.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' The task's cells: column 0 its check box (the task id is painted beside it), then the
    ''' columns SetInterface adds.
    ''' </summary>
    Private Function CreateTaskRow(ByVal info As FilePushTask) As DataGridViewRow
        Dim row As New DataGridViewRow() With {.Tag = info}
        row.Cells.Add(New tbDataGridViewCheckBoxCell() With {.Value = False})
        For Each value As Object In New Object() {info.ChooseTime, info.FileCount, info.Scope, Me.GetLanguage(info.Status.ToString()), info.CurFileIndex & "/" & info.FileCount, "", info.FileName}
            row.Cells.Add(New DataGridViewTextBoxCell() With {.Value = value})
        Next
        Return row
    End Function

    Private Sub tbDataGridViewEx1_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles tbDataGridViewEx1.CellPainting
        If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 OrElse Not TypeOf Me.tbDataGridViewEx1.Rows(e.RowIndex).Tag Is FilePushTask Then Return
        e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
        Dim rc As New Rectangle(e.CellBounds.X + 20, e.CellBounds.Y, e.CellBounds.Width - 20, e.CellBounds.Height)
        TextRenderer.DrawText(e.Graphics, CType(Me.tbDataGridViewEx1.Rows(e.RowIndex).Tag, FilePushTask).Task_ID, e.CellStyle.Font, rc, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Double-clicking a task chooses it.
    ''' </summary>
    Private Sub tbDataGridViewEx1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tbDataGridViewEx1.CellDoubleClick
        If e.RowIndex >= 0 AndAlso TypeOf Me.tbDataGridViewEx1.Rows(e.RowIndex).Tag Is FilePushTask Then RaiseEvent OnSelectTask(CType(Me.tbDataGridViewEx1.Rows(e.RowIndex).Tag, FilePushTask))
    End Sub

    ''' <summary>
    ''' A task operation has started: refreshes wait until it has had time to finish.
    ''' </summary>
    Private Sub TaskOperationActivation()
        Me.mOpDelayControler.SetBusy(10)
    End Sub

    ''' <summary>
    ''' Deletes the tasks whose IDs state lists one a line, then reloads the list.
    ''' </summary>
    Private Sub DeleteDownTask(ByVal state As Object)
        For Each strID As String In CStr(state).Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
            Me.FilePush.DeleteTask(strID)
        Next
        Me.mOpDelayControler.SetBusy()
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.FilePush.FlushTaskList))
    End Sub

    Private Sub SelectAllTasks(ByVal blnSelected As Boolean)
        For Each row As DataGridViewRow In Me.tbDataGridViewEx1.Rows
            If TypeOf row.Cells(0) Is tbDataGridViewCheckBoxCell Then row.Cells(0).Value = blnSelected
        Next
    End Sub

End Class
