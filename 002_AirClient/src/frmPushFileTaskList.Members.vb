Imports quameVik.Android

Partial Public Class frmPushFileTaskList

    Protected mFilePush As IAirFilePush
    Protected mOpDelayControler As New OpDelayControler()

    Public Property FilePush As IAirFilePush
        Get
            Return Me.mFilePush
        End Get
        Set(value As IAirFilePush)
            Me.mFilePush = value
        End Set
    End Property

    ''' <summary>
    ''' The task whose files this list shows.
    ''' </summary>
    Public Property TaskID As String

    Protected Function GetLanguage(ByVal strKey As String) As String
        Return LanguageInterface.Instance.GetString(strKey)
    End Function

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
