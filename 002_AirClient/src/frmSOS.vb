' Keeps one SOS help window per SOS code in the shared mShownForms dictionary, so the shared
' ShowMe, FlashMe, HasForm and CloseAll methods can find, raise or close it by code or window
' handle. ShowMe registers the form under its code, shows it, asks its device for an SOS code and
' stores the history entry. The device raises OnGetSOSCode, possibly on another thread, and the
' handler writes the code into the title on the UI thread. On Disposed the form removes its
' dictionary entries and unhooks that device event.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports quameVik.Android
Imports quameVik.Device

Partial Public Class frmSOS
    Inherits frmPngBase

    Private Shared mSameCount As Integer = 0
    ''' <summary>
    ''' Shared by every instance and keyed by the history code. Lookups in ShowMe(history), IsExist
    ''' and the Disposed handler lock this dictionary; the other shared methods read it without the
    ''' lock.
    ''' </summary>
    Private Shared mShownForms As New Dictionary(Of String, frmSOS)
    Private mClientID As String
    Private mSameClientIDApp As IApplication
    Private mSameClientID As Integer = 0
    Private mIsSlimMode As Boolean = False
    Private mIsRemote As Boolean = True
    Private mEventBinded As Boolean = False
    Private mDevice As AirDevice

    Public Event OnShowDeviceInfo As EventHandler
    Public Event OnHideDeviceInfo As EventHandler
    Public Event OnChangeWindowState As EventHandler

    Public ReadOnly Property IsWinControl As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Restores and activates only the first form that the dictionary enumerates, and does nothing
    ''' when no form is registered.
    ''' </summary>
    Public Shared Sub ShowMe()
        For Each frm As frmSOS In mShownForms.Values
            If frm.WindowState = FormWindowState.Minimized Then
                frm.WindowState = FormWindowState.Normal
            End If
            frm.Activate()

            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Matches on the device's current SOS code rather than on the dictionary key, and returns the
    ''' form or Nothing.
    ''' </summary>
    Public Shared Function IsExist(history As AirRemoteSupportHistory) As Object
        SyncLock mShownForms
            For Each frm As frmSOS In mShownForms.Values
                If frm.mDevice.SOSCode = history.Code Then
                    Return frm
                End If
            Next
            Return Nothing
        End SyncLock
    End Function

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Return MyBase.CreateParams
        End Get
    End Property

    ''' <summary>
    ''' A repeated call with a code that is already visible skips the show, code request and save,
    ''' and only restores and activates the window. The form is added under the lock before it is
    ''' shown, so a second call finds it instead of creating another.
    ''' </summary>
    Public Shared Sub ShowMe(history As AirRemoteSupportHistory, Optional frmParent As Form = Nothing)
        If String.IsNullOrEmpty(history.Code) Then Exit Sub
        Dim form As frmSOS = Nothing
        SyncLock mShownForms
            If Not mShownForms.TryGetValue(history.Code, form) Then
                ' The device always comes from AirMore.CurDevice, and the parent is used as the
                ' application only when it implements IApplication.
                form = New frmSOS(TryCast(frmParent, IApplication), AirMore.CurDevice)
                mShownForms(history.Code) = form
            End If
        End SyncLock
        If Not form.Visible Then
            form.Show(frmParent)
            ' Runs after Show so the window exists before the code request starts; the code
            ' arrives later through OnGetSOSCode.
            form.ShowSupport()
            form.TrySaveCode(history, form.mDevice.DeviceId)
        End If
        If form.WindowState = FormWindowState.Minimized Then form.WindowState = FormWindowState.Normal
        form.Activate()
    End Sub

    ''' <summary>
    ''' Flashes the taskbar once, and only for a form that is registered and visible; unknown or
    ''' hidden codes are ignored.
    ''' </summary>
    Public Shared Sub FlashMe(strShareCode As String)
        If String.IsNullOrEmpty(strShareCode) Then Exit Sub

        If mShownForms.ContainsKey(strShareCode) Then
            If Not mShownForms(strShareCode).Visible Then Exit Sub
            Dim form As frmSOS = mShownForms(strShareCode)
            FlashTaskBar(form.Handle, FlashType.FlashOne)
        End If
    End Sub

    Public Shared Sub CloseAll()
        If mShownForms.Count > 0 Then
            Dim form As frmSOS
            ' A copy of the keys is walked because the Disposed handler removes entries from the
            ' dictionary.
            For Each code As String In mShownForms.Keys.ToList()
                form = mShownForms(code)
                form.ExitMe()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True for a registered code even when that form is hidden or minimized.
    ''' </summary>
    Public Shared Function HasForm(strShareCode As String) As Boolean
        If mShownForms.ContainsKey(strShareCode) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Counts a form only when it is visible, not minimized, and owns exactly this window handle.
    ''' </summary>
    Public Shared Function HasForm(wnd As IntPtr) As Boolean
        If mShownForms.Count > 0 Then
            Dim form As frmSOS
            For Each code As String In mShownForms.Keys
                form = mShownForms(code)

                If form.Visible AndAlso form.WindowState <> FormWindowState.Minimized AndAlso
                    form.Handle = wnd Then Return True
            Next
        End If

        Return False
    End Function

    Public Shared Function ConnectCount() As Integer
        Return 0
    End Function

    Public Sub New(app As IApplication, Optional dev As AirDevice = Nothing)

        ' This call is required by the designer.
        InitializeComponent()
        mDevice = dev
        ' Add any initialization after the InitializeComponent() call.
        lblTitle.Text = "User help - ID"
        ' With no device, the client ID stays Nothing and no handler is attached; the one attached
        ' here is removed again in the Disposed handler.
        If dev IsNot Nothing Then mClientID = dev.ClientId
        If dev IsNot Nothing Then AddHandler dev.OnGetSOSCode, AddressOf Dev_OnGetSOSCode
    End Sub

    Public Sub SetBtnShowDevInfo(isShow As Boolean)

        ' Calls from other threads are re-run synchronously on the UI thread through Invoke before
        ' returning.
        If Me.InvokeRequired Then Me.Invoke(New Action(Of Boolean)(AddressOf SetBtnShowDevInfo), isShow) : Exit Sub
    End Sub

    Public Sub ShowSupport()


        ' 生成 SOS 频道的码
        mDevice.GetSOSCode()


    End Sub


    Private Sub Device_OnLogout(sender As Object, e As AirLogoutEventsArgs)
    End Sub

    Private Sub RevertMirrorStatus()

    End Sub

    Private Sub device_OnMirrorSettingsNeedUpdate(sender As Object, e As AirEventArgs)

    End Sub

    Private Sub ShowRecord()

    End Sub

    Private Sub Dev_OnGetSOSCode(sender As Object, e As AirEventArgs)
        ' The service may answer on another thread.
        If Me.InvokeRequired Then Me.BeginInvoke(New EventHandler(Of AirEventArgs)(AddressOf Dev_OnGetSOSCode), sender, e) : Exit Sub
        ' The title keeps the plain "User help - ID" text set in the constructor until this event
        ' delivers a code.
        lblTitle.Text = "User help - ID: " & mDevice.SOSCode
    End Sub

    Private Sub TrySaveCode(code As AirRemoteSupportHistory, device As String)
        ' A code already kept keeps its device and remark.
        Dim lstHistory As List(Of AirRemoteSupportHistory) = GetHistory()
        ' Compares codes only, so a second save with the same code leaves the stored entry
        ' untouched.
        If lstHistory.Any(Function(h) h.Code = code.Code) Then Return
        ' The passed history object itself is changed and stored, so the caller's instance now
        ' carries the device ID.
        code.Device = device
        lstHistory.Add(code)
        SaveHistory(lstHistory)
    End Sub

    Private Sub TryUpdateCode(cod As String, devSerial As String, callback As EventHandler)

    End Sub

    Private Sub GetDictCode()

    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        ' The window cannot be resized below 390 by 400 pixels.
        MyBase.MinimumSize = New Size(390, 400)
        ' The intro panel goes below the title row, so the title with the code and the caption
        ' buttons stay in sight.
        lblTitle.Size = New Size(btnMini.Left - lblTitle.Left, 20)
        pnlMain.Top = lblTitle.Bottom + 10
        btnClose.BackgroundImage = Me.IMGClose
    End Sub

    Private Sub frmSOS_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        SyncLock mShownForms
            ' Every key that maps to this instance is removed. The keys are copied first, because
            ' removing entries while enumerating the dictionary would throw.
            For Each code As String In mShownForms.Keys.Where(Function(k) mShownForms(k) Is Me).ToList()
                mShownForms.Remove(code)
            Next
        End SyncLock
        If mDevice IsNot Nothing Then RemoveHandler mDevice.OnGetSOSCode, AddressOf Dev_OnGetSOSCode
    End Sub

    Public Sub SetSafeModeWin()

    End Sub

    Protected Overrides Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
        MyBase.BeforeFormClose(pblnCancelClose)
        ' The close is cancelled whenever PreExitApp returns True, even if the base class allowed
        ' it.
        If PreExitApp() Then pblnCancelClose = True
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
    End Sub

    Public Sub btnMax_Click(sender As Object, e As EventArgs)
        MaxClick(sender, e)
    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal; a form in any other state, minimized included, goes to
    ''' maximized.
    ''' </summary>
    Public Sub MaxClick(sender As Object, e As EventArgs, Optional isWinClick As Boolean = False)
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Protected Overrides Sub OnLocationChanged(e As EventArgs)
        MyBase.OnLocationChanged(e)
    End Sub

#Region "Windows API Related"
    ''' <summary>
    ''' The values after Stop are numbered implicitly as 1, 2 and 3.
    ''' </summary>
    Public Enum FlashType
        [Stop] = 0
        FlashOne
        FlashUntilActive
        FlashUntilStop
    End Enum

    ''' <summary>
    ''' Sequential layout makes the fields marshal in declared order, matching the Win32 FLASHWINFO
    ''' structure that FlashWindowEx reads.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure FLASHWINFO
        Public cbSize As UInt32
        Public hwnd As IntPtr
        Public dwFlags As UInt32
        Public uCount As UInt32
        Public dwTimeout As UInt32
    End Structure

    <DllImport("user32.dll")>
    Private Shared Function FlashWindowEx(ByRef pwfi As FLASHWINFO) As Boolean

    End Function

    Public Shared Function FlashTaskBar(hWnd As IntPtr, type As FlashType) As Boolean
        Dim fInfo As New FLASHWINFO()
        ' The Win32 call needs cbSize to hold the marshalled size of the structure.
        fInfo.cbSize = CUInt(Marshal.SizeOf(fInfo))
        fInfo.hwnd = hWnd
        ' A timeout of 0 makes Windows flash at the default cursor blink rate.
        fInfo.dwTimeout = 0

        Select Case type
            ' FlashOne flashes a single time, while FlashUntilActive and FlashUntilStop pass
            ' UInteger.MaxValue as the count. Stop and any other value send zero flags and a zero
            ' count.
            Case FlashType.FlashOne
                fInfo.dwFlags = 3
                fInfo.uCount = 1
            Case FlashType.FlashUntilActive
                fInfo.dwFlags = 15
                fInfo.uCount = UInteger.MaxValue
            Case FlashType.FlashUntilStop
                fInfo.dwFlags = 7
                fInfo.uCount = UInteger.MaxValue
            Case Else
                fInfo.dwFlags = 0
                fInfo.uCount = 0
        End Select

        Return FlashWindowEx(fInfo)
    End Function
#End Region

    Private Sub frmSOS_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged

    End Sub

    Private Sub frmSOS_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
    End Sub

    Private Sub frmSOS_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

    End Sub


    ' 这里处理窗体的大小改变
    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
    End Sub

    ' 这里是窗体控制区域的最大化事件
    Protected Overrides Sub OnTitleBarDoubleClick()
        MyBase.OnTitleBarDoubleClick()
    End Sub


    Private Sub frmSOS_LocationChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub frmSOS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub btnMin_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_MouseEnter(sender As Object, e As EventArgs) Handles btnClose.MouseEnter, btnMini.MouseEnter, btnMax.MouseEnter

    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave, btnMini.MouseLeave, btnMax.MouseLeave
        ' Focus moves to the icon whenever the pointer leaves any of the three caption buttons.
        picIcon.Focus()
    End Sub

    ''' <summary>
    ''' A single handler serves all three caption buttons: any sender other than close or minimize
    ''' is treated as the maximize button.
    ''' </summary>
    Private Sub btnClose_MouseClick(sender As Object, e As MouseEventArgs) Handles btnClose.MouseClick, btnMini.MouseClick, btnMax.MouseClick
        If sender Is btnClose Then
            Me.ExitMe()
        ElseIf sender Is btnMini Then
            btnMin_Click(sender, e)
        Else
            btnMax_Click(sender, e)
        End If
    End Sub

    Private Sub frmSOS_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
    End Sub

    Private Sub frmSOS_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
    End Sub

    Private Sub frmSOS_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The main panel is revealed the first time the form becomes visible. The InvokeRequired
        ' test keeps a change raised off the UI thread from touching the panel.
        If Me.Visible AndAlso Not Me.InvokeRequired AndAlso pnlMain.Visible = False Then
            pnlMain.Visible = True
        End If
    End Sub

    Private Sub lnkShowDeviceInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkShowDeviceInfo.LinkClicked
    End Sub

    Private Sub frmRemoteV2_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    End Sub

    Private Sub frmRemoteV2_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
    End Sub

End Class
