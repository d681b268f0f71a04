' A topmost dialog that hosts the wbAddDevice browser for adding remote devices, kept as one
' shared window that GetInstance creates under a lock and that closing clears. When shown, it
' applies skin colours and localized text, then attaches the form's mouse handlers to its child
' controls. The shared helpers store the remote name and address in RemoteServer and call page
' scripts on a given browser tab. RSBindDevice calls the addDevice script on this window's own
' browser.
Imports quameVik.Android
Imports quameVik.CoreCefSharp
Imports quameVik.CoreModule

Public Class frmAddRSDevice

    ''' <summary>
    ''' The one shared window that GetInstance hands out; it is set back to Nothing on close, so the
    ''' next call builds a new form.
    ''' </summary>
    Private Shared oWindow As frmAddRSDevice = Nothing
    ''' <summary>
    ''' Lock that stops two threads calling GetInstance together from both seeing Nothing and
    ''' creating two windows.
    ''' </summary>
    Private Shared oLocker As Object = New Object()

    Sub New()
        InitializeComponent()
        InitCustomComponents()
    End Sub

    Private Sub frmAddRSDevice_DeviceConnected(sender As Object, e As AirEventArgs) Handles Me.DeviceConnected
        If e.Device Is Nothing Then Return
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        ' Skinning and language run only after the base OnShown has finished.
        SetInterface()

        ' Controls are wired once, at show time; controls added later get no mouse handlers.
        AddDragHandlers(Me)

    End Sub


    Private Sub frmAddRSDevice_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Clears the shared reference, so GetInstance will not hand out the window that is
        ' closing.
        If oWindow IsNot Nothing Then
            oWindow.Icon = Nothing
        End If
        oWindow = Nothing

    End Sub


    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.DisplayLanguage()

        Me.LblTitle.BackColor = SkinColor.WindowTitleColor

        mResourceUtil.SetButtonSkinResource(btnClose, mskin.btnClose_Image)

    End Sub


    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Me.TopMost = True

        If mEventHelper.IsAirDroidBusiness Then
            Me.lblTitle.ForeColor = SkinColor.WindowTitleForeColor
        End If

    End Sub

    Private Sub DisplayLanguage()
        ' The form's Text serves as the lookup key for the localized title.
        Me.lblTitle.Text = Me.Language.GetString(Me.Text)
    End Sub

    Public Shared Function GetInstance() As frmAddRSDevice

        SyncLock oLocker
            ' A disposed window is replaced too, in case the shared reference was never cleared.
            If oWindow Is Nothing OrElse oWindow.IsDisposed Then
                oWindow = New frmAddRSDevice()
            End If
        End SyncLock

        Return oWindow

    End Function

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub AddDragHandlers(parent As Control)

        ' Every direct child gets the handlers, but recursion goes only into Panel,
        ' SplitContainer, TabPage and TabControl, so controls nested in other containers get none.
        For Each child As Control In parent.Controls
            AddHandler child.MouseDown, AddressOf Me.frm_MouseDown
            AddHandler child.MouseMove, AddressOf Me.frm_MouseMove
            AddHandler child.MouseUp, AddressOf Me.frm_MouseUp

            If TypeOf child Is Panel OrElse TypeOf child Is SplitContainer OrElse TypeOf child Is TabPage OrElse TypeOf child Is TabControl Then
                AddDragHandlers(child)
            End If

        Next
    End Sub

    Private Sub wbAddDevice_Navigated(sender As Object, e As WebNavigatedEventArgs) Handles wbAddDevice.Navigated
    End Sub

    Private Sub InitDeviceQueryPage()
    End Sub

    Private Sub GoToResolveNetworkPage()
    End Sub


    Public Shared Sub RSAddress(webBrowser As BrowserTabUserControl, strUrl As String, strName As String)
        ' Name and address go into shared RemoteServer fields before navigation, where other code
        ' can read them.
        RemoteServer.remoteName = strName
        RemoteServer.remoteAddress = strUrl

        webBrowser.LoadUrl(strUrl)

        webBrowser.InvokeJs("tryrc", New Object() {strUrl, strName})


    End Sub


    Public Shared Sub GetGroupsTree(webBrowser As BrowserTabUserControl, str As String)
        ' The page function getGroupsTree receives str as its only argument.
        webBrowser.InvokeJs("getGroupsTree", New Object() {str})

    End Sub

    Public Sub RSBindDevice(groupId As String, shareCode As String, deviceName As String)
        ' Arguments go to the page's addDevice script in this order: group id, share code, device
        ' name.
        wbAddDevice.InvokeJs("addDevice", New Object() {groupId, shareCode, deviceName})
    End Sub

    Protected Overrides Sub OnClosing(e As ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub
End Class
