Imports System.Runtime.InteropServices.ComTypes
Imports System.Runtime.InteropServices
Imports Android = quameVik.Android
Imports quameVik.Android
''' <summary>
''' Progress window for the delete task. It reuses the push task list with its delete button hidden
''' and Cancel relabelled as Pause.
''' </summary>
Public Class frmPushDeleteTaskList
    Inherits AirClient.frmPushFileTaskList

#Region "Constructor"
    ' 此调用是设计器所必需的。
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        TopMost = False
    End Sub
    Public Sub New(ByVal filePush As Android.IAirFilePush)
        MyBase.New(filePush)
        InitializeComponent()
        TopMost = False
    End Sub
#End Region

#Region "Initialization"

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.Text = Translations.Strings.ManagePhotoDialog._Deleting

    End Sub
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        Me.btnDelete.Visible = False
        Me.btnCancel.Text = Translations.Strings.BasicFunction._Btn_Pause
    End Sub

#End Region


#Region "Events"
    Protected Overrides Sub AddDownloadTaskByItem(ByVal info As FilePushTask, Optional ByVal index As Integer = -1, Optional ByVal blnLoadFronDB As Boolean = False)
        ' Only the list's own task, the delete being run, shows in the titles.
        If info Is Nothing OrElse info.Task_ID <> Me.TaskID Then Return

        ' The title starts at 0 finished files, while the status line shows the current index out
        ' of FileCount.
        lblTitle.Text = String.Format(Translations.Strings.ManagePhotoDialog._Deleteing_1_2, 0, info.FileCount)
        lblStatus.Text = String.Format(Translations.Strings.ManagePhotoDialog._Deleteing_Processing_1_2, info.CurFileIndex, info.FileCount)
        lblDoing.Text = info.FileName

        Me.RefreshButtonPause()

    End Sub
    Public Overrides Sub UpdateTask(ByVal task As FilePushTask, ByVal intTotalTaskCount As Integer)
        MyBase.UpdateTask(task, intTotalTaskCount)


        ' CurFileIndex is the file in progress, so finished files are one fewer. With CurFileIndex
        ' 3 of 10, the title shows 2 of 10 and the status shows 3 of 10; a complete task has all done.
        Me.lblTitle.Text = String.Format(Translations.Strings.ManagePhotoDialog._Deleteing_1_2, If(task.Status = FilePushTaskStatus.Complete, task.FileCount, task.CurFileIndex - 1), task.FileCount)
        Me.lblStatus.Text = String.Format(Translations.Strings.ManagePhotoDialog._Deleteing_Processing_1_2, task.CurFileIndex, task.FileCount) & " " + DeviceDpi.getInstance().deviceDpi("/")
        Me.lblDoing.Text = task.FileName

    End Sub

#End Region

End Class
