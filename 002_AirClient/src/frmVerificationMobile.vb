' Modal dialog whose buttons report the user's choice through DialogResult: verify returns Retry
' and cancel returns No. ShowFormInThread moves the call onto the owner's UI thread when needed.
' ShowForm allows only one such dialog at a time through App.IsVerificationMobileOpened and
' disposes the dialog when it closes.
Imports quameVik.CoreModule
Imports quameVik.Android
Imports quameVik.Resources
Imports quameVik

Public Class frmVerificationMobile
    Inherits AirClient.frmPngBase

    Public Sub New(ByVal dev As AirDevice)
        MyBase.New(dev)

        InitializeComponent()

    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' Shown occurs only the first time a form is displayed, so each handler is attached once.
        AddHandler btnVerification.Button.Click, AddressOf btnVerification_Click
        AddHandler btnCancel.Button.Click, AddressOf btnCancel_Click
    End Sub

    Protected Overrides Sub SetInterface()
        Me.Text = Me.Language.T("设置手机受控")
    End Sub

    Protected Overrides Sub InitControls()
        ' CheckForIllegalCrossThreadCalls is a shared setting, so this turns off the cross-thread
        ' check for every control in the process, not only this form.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

#Region "条属性选择"

    Private Sub btnVerification_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Retry is the value a ShowForm caller receives when the user presses verify.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, e As EventArgs)
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub lklSwitchAccount_MouseEnter(sender As Object, e As MouseEventArgs)
        ChangeCursor(Cursors.Hand)
    End Sub

    Private Sub lklSwitchAccount_MouseLeave(sender As Object, e As MouseEventArgs)
        ChangeCursor(Cursors.Arrow)
    End Sub

    Private Sub lklSwitchAccount_Click(sender As Object, e As skItemInfo)
        Me.Close()
    End Sub

    Private Sub lklSkipTut_Click(sender As Object, e As skItemInfo)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form first, then calls BeginVerifyDevice on the owner cast to frmMainSigninBase.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Me.Close()
        TryCast(Me.Owner, frmMainSigninBase).BeginVerifyDevice()
    End Sub

#End Region

    Private Sub VerificationMobile()

    End Sub

    Private Sub ChangeBusyState(ByVal isBusy As Boolean)

    End Sub

    Private Sub ChangeBusyState(ByVal isBusy As Boolean, ByVal showRetryButton As Boolean)

    End Sub

    ''' <summary>
    ''' 在UI线程中显示弹出窗体
    ''' </summary>
    ''' <param name="dev">传入需要显示的设备</param>
    ''' <param name="frmOwner">父窗口size及位置</param>
    ''' <param name="callback">回调函数</param>
    ''' <remarks>
    ''' 此函数会检测是否处于UI线程，
    ''' 根据不同情况执行不同的处理过程。
    ''' </remarks>
    Public Shared Sub ShowFormInThread(ByVal dev As AirDevice, ByVal frmOwner As Form, Optional ByVal callback As EventHandler = Nothing)
        ' Off the UI thread, the call is queued with BeginInvoke and returns at once, and
        ' ShowForm's DialogResult is not passed back. On the UI thread, ShowForm runs directly.
        If frmOwner.InvokeRequired Then
            frmOwner.BeginInvoke(New EventHandler(Sub(c, e)
                                                      ShowForm(dev, frmOwner, callback)
                                                  End Sub))
        Else
            ShowForm(dev, frmOwner, callback)
        End If
    End Sub

    ''' <param name="dev">传入需要显示的设备</param>
    ''' <param name="frmOwner">父窗口size及位置</param>
    ''' <param name="callback">回调函数</param>
    Public Shared Function ShowForm(ByVal dev As AirDevice, ByVal frmOwner As Form, Optional ByVal callback As EventHandler = Nothing) As DialogResult
        ' Only one dialog at a time. A second call while it is open returns Nothing, which is
        ' DialogResult.None; the flag is cleared when the dialog closes.
        If App.IsVerificationMobileOpened Then
            Return Nothing
        Else
            App.IsVerificationMobileOpened = True
        End If
        ' Brings the owner forward before the modal dialog opens over it.
        frmOwner.Activate()
        Dim frm = New frmVerificationMobile(dev)
        ' The callback is attached to Load, so it runs while the dialog loads, before the user
        ' sees it.
        AddHandler frm.Load, callback
        frm.Owner = frmOwner
        ' Finally clears the flag and disposes the form whether ShowDialog returns or throws, so a
        ' later call can open the dialog again.
        Try
            Return frm.ShowDialog(frmOwner)
        Finally
            App.IsVerificationMobileOpened = False
            frm.Dispose()
        End Try
    End Function

End Class
