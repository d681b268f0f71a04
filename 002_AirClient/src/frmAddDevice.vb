' Hosts a browser in a single shared window for adding a device. Pressing the mouse on the browser
' drags the window. A navigation whose URL starts with WEB_ADDDEVICE_CODE_HOST is stopped, and the
' rest of that URL is passed to frmMain.HandleMsg as a QR-code token message. GetInstance creates
' the window on first use, and FormClosed clears it so that the next call builds a new one.
Imports System.Drawing.Imaging

Imports quameVik.Android
Imports quameVik.Components
Imports quameVik.CoreModule
Imports quameVik.CoreFoundation
Imports quameVik.CoreCefSharp
Imports System.ComponentModel


Public Class frmAddDevice
    Inherits frmPngBase

    ''' <summary>
    ''' The shared window, created lazily by GetInstance and set back to Nothing when the form
    ''' closes.
    ''' </summary>
    Private Shared instance As frmAddDevice = Nothing
    Private Shared ReadOnly syncRoot As Object = New Object()

    Private WithEvents wbAddDevice As BrowserTabUserControl

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Try
            Me.BringToFront()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The picture box and close button are raised to the top of the z-order. The tbLabel is added
    ''' afterwards at the end of Controls, which places it at the back. ResumeLayout(False) skips an
    ''' immediate layout pass.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.SuspendLayout()
        Me.SkPictureBox1.BringToFront()
        Me.btnClose.BringToFront()

        Me.Controls.Add(New tbLabel())
        Me.ResumeLayout(False)
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Me.SuspendLayout()
        InitBrowser()
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Uses double-checked locking. The outer test avoids taking the lock once the window exists.
    ''' The inner test stops two threads that both saw Nothing from each creating a form.
    ''' </summary>
    Public Shared Function GetInstance() As frmAddDevice
        If instance Is Nothing Then
            SyncLock syncRoot
                If instance Is Nothing Then
                    instance = New frmAddDevice
                End If
            End SyncLock
        End If

        Return instance
    End Function


#Region "Add Device"
    ''' <summary>
    ''' Mouse capture is released on the browser and its parent first, so the parent window, not the
    ''' browser, gets the &amp;HA1 message built below, a press on the caption (2), which drags it.
    ''' </summary>
    Private Sub wbAddDevice_MouseDown(sender As Object, e As MouseEventArgs) Handles wbAddDevice.MouseDown
        Dim ctlBrowser As Control = sender
        ctlBrowser.Capture = False
        Dim ctlParent As Control = ctlBrowser.Parent
        If ctlParent IsNot Nothing Then
            ctlParent.Capture = False
        End If
        '发送一个窗口消息
        Dim m As Message = Message.Create(ctlParent.Handle, &HA1, 2, 0)
        CurrentDefWndproc(m)

    End Sub

    Private Sub wbAddDevice_Navigated(sender As Object, e As WebNavigatedEventArgs) Handles wbAddDevice.Navigated

    End Sub

    ''' <summary>
    ''' Because StartsWith succeeded, IndexOf returns 0, so Substring starts right after the prefix.
    ''' If the prefix is 10 characters and the URL is that prefix plus "abc", the token is "abc".
    ''' The message is "Msg_QRCodeToken", LF CR, the token, LF, "QRCode". Setting Cancel keeps the
    ''' browser from loading that address, while every other URL loads normally.
    ''' </summary>
    Private Sub wbAddDevice_Navigating(sender As Object, e As WebNavigatingEventArgs) Handles wbAddDevice.Navigating
        Dim strUrl As String = e.Url
        If strUrl.StartsWith(WEB_ADDDEVICE_CODE_HOST) Then
            frmMain.HandleMsg("Msg_QRCodeToken" & vbLf & vbCr &
                                    strUrl.Substring(strUrl.IndexOf(WEB_ADDDEVICE_CODE_HOST) + WEB_ADDDEVICE_CODE_HOST.Length()) &
                                    vbLf & "QRCode")
            e.Cancel = True
        End If
    End Sub

    Private Sub wbAddDevice_OnFrameLoadEnd(sender As Object, e As String) Handles wbAddDevice.OnFrameLoadEnd
    End Sub

    Private Sub wbAddDevice_OnLoadError(sender As Object, e As LoadErrorEventArgs) Handles wbAddDevice.OnLoadError
    End Sub

    ''' <summary>
    ''' Clearing the field here is what makes GetInstance return a new form after this one closes.
    ''' </summary>
    Private Sub frmAddDevice_FormClosed(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        instance = Nothing
    End Sub

    Private Sub frmAddDevice_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
    End Sub

    Public Shared Sub UpdateCode(webBrowser As BrowserTabUserControl, code As String)
    End Sub

#End Region

End Class
