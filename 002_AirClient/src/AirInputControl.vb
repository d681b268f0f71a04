' Plays sounds and forwards keyboard input for a mirrored device. AirAudioPlayer keeps only shared
' state. Its type initializer copies four embedded sound resources into memory streams once,
' before any of its members is first used. It also holds one shared SoundPlayer and a dictionary
' of players looked up by name. AirInputControl holds what input forwarding needs: a queue of
' keyboard sends for a dedicated thread, a WinForms timer, a key-code map and a text buffer, with
' events for input, IME and screenshot-prompt changes. AirInputTextEventArgs carries one string to
' event handlers.
Imports System.Text
Imports quameVik.Android
Imports System.Web

Public Class AirAudioPlayer
    Shared _ObjWavePlayer As System.Media.SoundPlayer = New System.Media.SoundPlayer()
    Private mIntState As Integer
    Private mIntCount As Integer
    Shared playCallFlg As Boolean = False
    Private my_wmp As New Microsoft.VisualBasic.Devices.Audio()

    ''' <summary>
    ''' Shared field initializers run in declaration order before the Shared Sub New body, so these
    ''' four streams already exist when the constructor writes into them.
    ''' </summary>
    Shared _MemStreamStart As New System.IO.MemoryStream()
    Shared _MemStreamEnd As New System.IO.MemoryStream()
    Shared _MemStreamMessage As New System.IO.MemoryStream()
    Shared _MemStreamCall As New System.IO.MemoryStream()

    ''' <summary>
    ''' Maps a string key to its own SoundPlayer, and one instance of the map is shared by every
    ''' caller of the class.
    ''' </summary>
    Shared _SoundList As New Dictionary(Of String, System.Media.SoundPlayer)

    ''' <summary>
    ''' Each Write leaves the stream's Position at its end, so code that plays from one of these
    ''' streams must seek back to 0 first.
    ''' </summary>
    Shared Sub New()
        _MemStreamStart.Write(My.Resources.file_transfer_start, 0, My.Resources.file_transfer_start.Length)

        _MemStreamEnd.Write(My.Resources.file_transfer_end, 0, My.Resources.file_transfer_end.Length)

        _MemStreamMessage.Write(My.Resources.message, 0, My.Resources.message.Length)

        _MemStreamCall.Write(My.Resources.inviting, 0, My.Resources.inviting.Length)
    End Sub

    Shared Sub PlayStartTransfile()

    End Sub

    Shared Sub PlayFile(strFileName As String)
    End Sub

    Private Shared Sub PlayFileThread(obj As Object)
    End Sub

    Shared Sub PlayFileBlock(strFileName As String)
    End Sub

    Private Shared Sub PlayFileBlockThread(obj As Object)
    End Sub

    Shared Sub PlayEndTransfile()
    End Sub

    Private Shared Sub PlayEndTransfileThread(obj As Object)
    End Sub

    Shared Sub PlayMessage()

    End Sub

    Private Shared Sub PlayMessageThread(obj As Object)
    End Sub

    Shared Sub PlayCall()

    End Sub

    Private Shared Sub PlayCallThread(obj As Object)
    End Sub

    Shared Sub StopPlayCall()
    End Sub
    ''' <summary>
    ''' Returns True in every case.
    ''' </summary>
    Private Shared Function PlayCallEnd() As Boolean
        Return True
    End Function
    Shared Sub StopPlayFile(strFileName As String)
    End Sub
End Class

Public Class AirInputControl
    Private mInputText As String
    Private mUserAirInput As Boolean
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread that created it, so its handler
    ''' runs there and not on mSendThread.
    ''' </summary>
    Private mTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Queue(Of T) is not synchronized, so any use shared between the UI thread and mSendThread
    ''' needs a lock around each Enqueue and Dequeue.
    ''' </summary>
    Private mSendQueue As Queue(Of AirKeyboardInputSend)
    Private mSendThread As System.Threading.Thread
    Private mCanInput As Boolean
    Private mIsAirIme As Boolean
    Private mInputBuilder As StringBuilder
    Private mIsSending As Boolean
    Private mKeyMap As Dictionary(Of Keys, Integer)

    ''' <summary>
    ''' The getter returns True in every case and the setter keeps no value; CanInput and IsAirIme
    ''' below behave the same way.
    ''' </summary>
    Public Property UserAirInput As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Property CanInput As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Property IsAirIme As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Event UserAirInputChanged As EventHandler
    Public Event CanInputChanged As EventHandler
    ''' <summary>
    ''' The arguments carry a PromptMessageState and an Integer, the same pair that
    ''' OnPrintScreenStateChanged takes.
    ''' </summary>
    Public Event PrintScreenStateChanged As EventHandler(Of AirEventArgs(Of PromptMessageState, Integer))
    Public Event UseAirDroidImeResult As EventHandler

    Public Sub New(dev As AirDevice)
    End Sub

    Private Sub OnPrintScreenStateChanged(state As PromptMessageState, value As Integer)
    End Sub

    Private Sub ShowPromptMessage(state As PromptMessageState)
    End Sub

    Private Sub EnqueueInput(send As AirKeyboardInputSend)
    End Sub

    Public Sub KeyUp(sender As Object, e As KeyEventArgs)
    End Sub

    Public Sub KeyDown(sender As Object, e As KeyEventArgs)
    End Sub

    Public Sub TextChanged(sender As Object, e As EventArgs)
    End Sub

    Public Sub InputTextChanged(sender As Object, e As AirEventArgs(Of String))
    End Sub

    Public Sub InputCursorlChanged(sender As Object, e As AirEventArgs(Of Integer))
    End Sub

    Public Sub FormKeyPross(sender As Object, e As KeyPressEventArgs)
    End Sub

    Public Sub FormKeyDown(sender As Object, e As KeyEventArgs)
    End Sub

    Public Sub FormKeyUp(sender As Object, e As KeyEventArgs)
    End Sub

    Private Sub SendFunctionKey(key As MouseFunctionKey, Optional touchKind As TouchKindType = Nothing)
    End Sub

    ''' <summary>
    ''' Nothing converts to Keys.None, which is 0 for this enum, so every key passed in comes back
    ''' as Keys.None.
    ''' </summary>
    Private Function ConvertKey(key As Keys) As Keys
        Return Nothing
    End Function

    Private Sub HandleTick(sender As Object, e As EventArgs)
    End Sub

    Private Sub HandleImeChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub HandleInputEnd(sender As Object, e As EventArgs)
    End Sub

    Private Sub SendText(text As String)
    End Sub

    Public Sub HandleInput(asaArgs As AirScreenshotArgs)
    End Sub

    Public Sub InputClick(sender As Object, e As EventArgs)
    End Sub

    Public Sub InputNewClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub StartSendThread()
    End Sub

    Private Sub SendThreadProc()
    End Sub

    Public Sub RecoverDefaultIme()
    End Sub

    Public Sub RecoverDefaultIme(blnShowMessage As Boolean)
    End Sub

    Private Sub DoRecoverDefaultIme(blnShowMessage As Boolean)
    End Sub

    Public Sub GetImeState(blnShowMessage As Boolean)
    End Sub

    Public Sub UseAirDroidIme()
    End Sub

    Public Sub UseAirDroidIme(blnShowMessage As Boolean)
    End Sub

    Private Sub DoUseAirDroidIme(blnShowMessage As Boolean)
    End Sub

    Private Sub CheckImeState(blnShowMessage As Boolean)
    End Sub

    Public Sub SwichCamera(blnShowMessage As Boolean)
    End Sub

    Private Sub DoSwichCamera(blnShowMessage As Boolean)
    End Sub
End Class

Public Class AirInputTextEventArgs
    Inherits EventArgs

    Private mStrText As String

    ''' <summary>
    ''' The getter returns Nothing in every case, so Text reads as Nothing even after a string is
    ''' given to the constructor; mStrText is not read here.
    ''' </summary>
    Public Property Text As String
        Get
            Return Nothing
        End Get
        Set(value As String)
        End Set
    End Property

    Public Sub New(strText As String)
    End Sub

    Public Sub New()
    End Sub
End Class
