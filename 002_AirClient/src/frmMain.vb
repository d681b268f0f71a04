''' <summary>
''' The main window: frmMsgCenter's device list and module sidebar, plus the messages other screens
''' hand to it.
''' </summary>
Public Class frmMain
    Inherits frmMsgCenter

    ''' <summary>
    ''' The code token last read from the add-device page; binding the device from it is the
    ''' socket's work.
    ''' </summary>
    Private mLastQRCodeToken As String

    Public Sub New(ByVal socket As AirSocket)
        MyBase.New(socket)
        AppContext.Mainform = Me
    End Sub

    ''' <summary>
    ''' Messages are the command, then LF, CR and the arguments one a line (LF). They go to the
    ''' running main window; a message that arrives before it exists is dropped.
    ''' </summary>
    Public Shared Sub HandleMsg(ByVal strMsg As String)
        Dim frm As frmMain = AppContext.Mainform
        If frm Is Nothing OrElse String.IsNullOrEmpty(strMsg) Then Return
        Dim arrParts As String() = strMsg.Split(New String() {vbLf & vbCr, vbLf}, StringSplitOptions.None)
        frm.OnMsg(arrParts(0), arrParts.Skip(1).ToArray())
    End Sub

    ''' <summary>
    ''' Msg_QRCodeToken: the first argument is the code token of the add-device page, the second
    ''' where it came from.
    ''' </summary>
    Private Sub OnMsg(ByVal strCommand As String, ByVal arrArgs As String())
        Select Case strCommand
            Case "Msg_QRCodeToken"
                If arrArgs.Length > 0 Then Me.mLastQRCodeToken = arrArgs(0)
                If arrArgs.Length = 0 OrElse Me.Socket.User.BindDevice(arrArgs(0)) Is Nothing Then
                    tbMessageBox.Show(Form.ActiveForm, Me.Language.GetString("No device is waiting for this code."))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the add-device window, or brings the open one to the front.
    ''' </summary>
    Public Sub OpenNewDevice()
        Dim frm As frmAddDevice = frmAddDevice.GetInstance()
        If Not frm.Visible Then frm.Show(Me)
        frm.Activate()
    End Sub

End Class
