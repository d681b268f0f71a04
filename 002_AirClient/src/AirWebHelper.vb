' Provides one static class of shared helpers whose methods take a browser control, either a
' WebBrowser or a BrowserTabUserControl (one overload takes a tbWebBrowserEx), together with a
' JSON string, an item ID with a value, or device objects. Before any member is first used, the
' shared constructor hands the web-data setup routine to ThreadMgr.Start. InitCef is a separate
' public entry point that configures CefSharp from the application folder. Three public shared
' fields hold the current USB enrollment state, USB device and ADB state info for the whole
' process, so every caller reads and writes the same values.
Imports System.Threading
Imports Android
Imports quameVik
Imports quameVik.Android
Imports quameVik.Components
Imports quameVik.CoreCefSharp
Imports quameVik.CoreFoundation
Imports quameVik.DB
Imports quameVik.PCClient

Public Class AirWebHelper
    ''' <summary>
    ''' Starts False. Nothing in the shown code reads it or sets it.
    ''' </summary>
    Private Shared isWebDataInited As Boolean = False
    ''' <summary>
    ''' These ReadOnly shared properties can only be read from outside the class. Each value is
    ''' shared by every caller for the life of the process.
    ''' </summary>
    Public Shared ReadOnly Property WebPagePath As String
    Public Shared ReadOnly Property RemoteSupportChatWebPagePath As String
    Public Shared ReadOnly Property FileIconBasePath As String
    Public Shared ReadOnly Property WebPagePathContact As String
    Public Shared ReadOnly Property WebPagePathMessage As String
    Public Shared ReadOnly Property WebPagePathNewMessage As String
    Public Shared ReadOnly Property WebPagePathCallLog As String
    Public Shared ReadOnly Property UserCenterWebPagePath As String
    Public Shared ReadOnly Property AvatorPagePath As String
    Public Shared ReadOnly Property NotifyWebPagePath As String
    Public Shared ReadOnly Property SystemNotifyWebPagePath As String
    Public Shared ReadOnly Property SendEmailWebPagePath As String
    Public Shared ReadOnly Property FeedbackPagePath As String
    Public Shared ReadOnly Property NearbyPagePath As String
    Public Shared ReadOnly Property FriendTransferPagePath As String
    Public Shared ReadOnly Property HomepagePath As String
    Public Shared ReadOnly Property ReleasePath As String
    Public Shared ReadOnly Property RemoteSupportGuidePath As String
    Public Shared ReadOnly Property BusinessGuidePath As String

    ''' <summary>
    ''' Declared alongside the thread-started setup, but the shown code never assigns it; the setup
    ''' thread is started through ThreadMgr, not stored here.
    ''' </summary>
    Private Shared mThread As System.Threading.Thread
    ''' <summary>
    ''' Public shared mutable state, so any code can change it with no locking. There is one value
    ''' for the whole process, so only one USB enrollment state is tracked at a time. It starts at
    ''' None until some caller assigns it.
    ''' </summary>
    Public Shared mCurrentUSBEnrollmentViaWebState As USBEnrollmentViaWebState = USBEnrollmentViaWebState.None
    ''' <summary>
    ''' The USB device tied to the current enrollment state. It starts as Nothing, so readers must
    ''' allow for no device having been chosen yet.
    ''' </summary>
    Public Shared mCurrentUsbDevice As UsbDevice = Nothing
    ''' <summary>
    ''' ADB state details for the current USB device. It starts as Nothing, which matches the
    ''' Optional default of the usi parameter on UpdateUSBADBState.
    ''' </summary>
    Public Shared mCurrentUSBADBStateInfo As USBADBStateInfo = Nothing
    ''' <summary>
    ''' The language runs a shared constructor once, before the first access to any shared member.
    ''' Because of that, the setup routine is handed to ThreadMgr before the first shared call is
    ''' made, whether that call is InitCef or a browser update. The arguments after the delegate are
    ''' passed as they stand.
    ''' </summary>
    Shared Sub New()
        ThreadMgr.Start(New ThreadStart(AddressOf initWebDataThread), "", True, ApartmentState.Unknown, -1)
    End Sub

    ''' <summary>
    ''' Uses the application base directory as the CefSharp root and places logs in its Logs
    ''' subfolder. For a base directory D, the two arguments are D and D\Logs, because Path.Combine
    ''' inserts the separator. The shown code never calls this itself, so callers must invoke it
    ''' explicitly.
    ''' </summary>
    Public Shared Sub InitCef()
        Dim strFolder As String = AppDomain.CurrentDomain.BaseDirectory
        quameVik.CoreCefSharp.CefSharpSetting.InitializedSettings(strFolder, Path.Combine(strFolder, "Logs"))
    End Sub

    ''' <summary>
    ''' Private target of the ThreadStart delegate created in the shared constructor. Because it
    ''' runs through ThreadMgr and not on the caller's stack, anything it touches may run at the
    ''' same time as other shared calls.
    ''' </summary>
    Private Shared Sub initWebDataThread()
    End Sub

    Public Shared Sub InitChatWebPage(blnReload As Boolean)
    End Sub

    Public Shared Sub ReleaseResource(FilePath As String, Resource As Byte())
    End Sub

    Public Shared Sub UpgradeWebPackage()
    End Sub

    Private Shared Sub clearWebCache()
    End Sub

    Private Shared Sub saveFileAsync(strSource As String, strDestination As String)
    End Sub

    ''' <summary>
    ''' Receives the target tab and its script arguments as an untyped Object array. Callers must
    ''' therefore supply values in the order and types the page-side script expects.
    ''' </summary>
    Public Shared Sub InvokeScript(browser As BrowserTabUserControl, args() As Object)
    End Sub

    ''' <summary>
    ''' The returned name comes back as Nothing, so any caller that builds display text from it must
    ''' handle a null value.
    ''' </summary>
    Private Shared Function getNearByDevideName(dev As AirDevice) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Most operations below come in pairs with the same remaining parameters, one overload for
    ''' WebBrowser and one for BrowserTabUserControl. When the arguments of one overload change, its
    ''' partner's arguments must change too, so both browser kinds accept the same calls.
    ''' </summary>
    Public Shared Sub InitEnv(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub InitEnv(webBrowser As BrowserTabUserControl, strJson As String)
    End Sub

    Public Shared Sub AddFile(webBrowser As WebBrowser, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub AddFile(webBrowser As BrowserTabUserControl, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateFileProgress(webBrowser As WebBrowser, strID As String, strProcesss As String, strSize As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateFileProgress(webBrowser As BrowserTabUserControl, strID As String, strProcesss As String, strSize As String, dev As AirDevice)
    End Sub

    Public Shared Sub AddCommonTimeTip(webBrowser As BrowserTabUserControl, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub ShowLoadMoreFile(webBrowser As BrowserTabUserControl, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateThumbnail(webBrowser As WebBrowser, strID As String, strThumbnailPath As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateFileSpeed(webBrowser As WebBrowser, strID As String, strSpeed As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateFileSpeed(webBrowser As BrowserTabUserControl, strID As String, strSpeed As String, dev As AirDevice)
    End Sub

    Public Shared Sub FileOperation(webBrowser As WebBrowser, strID As String, strAction As String, dev As AirDevice)
    End Sub

    Public Shared Sub FileOperation(webBrowser As BrowserTabUserControl, strID As String, strAction As String, dev As AirDevice)
    End Sub

    Public Shared Sub BatchFileOperation(webBrowser As WebBrowser, ids As JsonArray, strAction As String, dev As AirDevice)
    End Sub

    Public Shared Sub BatchFileOperation(webBrowser As BrowserTabUserControl, ids As JsonArray, strAction As String, dev As AirDevice)
    End Sub

    Public Shared Sub SetFileState(webBrowser As WebBrowser, strID As String, strState As String, dev As AirDevice)
    End Sub

    Public Shared Sub SetFileState(webBrowser As BrowserTabUserControl, strID As String, strState As String, dev As AirDevice)
    End Sub

    Public Shared Sub ChangeFileAttribute(webBrowser As WebBrowser, strID As String, strKey As String, strValue As String, dev As AirDevice)
    End Sub

    Public Shared Sub ChangeFileAttribute(webBrowser As BrowserTabUserControl, strID As String, strKey As String, strValue As String, dev As AirDevice)
    End Sub

    ''' <summary>
    ''' This pair differs from the key/value ChangeFileAttribute overloads only in taking one JSON
    ''' string instead of strKey and strValue. Overload resolution therefore depends on the argument
    ''' count: three arguments after the browser pick this form, and four pick the key/value form.
    ''' </summary>
    Public Shared Sub ChangeFileAttribute(webBrowser As WebBrowser, strID As String, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub ChangeFileAttribute(webBrowser As BrowserTabUserControl, strID As String, strJson As String, dev As AirDevice)
    End Sub

    Public Shared Sub ClearAll(webBrowser As WebBrowser, dev As AirDevice)
    End Sub

    Public Shared Sub ClearAll(webBrowser As BrowserTabUserControl, dev As AirDevice)
    End Sub

    Public Shared Sub SetDeleteState(webBrowser As WebBrowser, strState As String, dev As AirDevice)
    End Sub

    Public Shared Sub SetDeleteState(webBrowser As BrowserTabUserControl, state As String, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateFriendInfo(webBrowser As WebBrowser, strName As String, blnHasChat As Boolean, blnIsAirDroidTeam As Boolean, strIconPath As String, dev As AirDevice)
    End Sub

    ''' <summary>
    ''' Unlike its partner, this overload takes a tbWebBrowserEx and not a WebBrowser. A call made
    ''' with a plain WebBrowser variable binds to this overload only if WebBrowser converts to
    ''' tbWebBrowserEx.
    ''' </summary>
    Public Shared Sub NetworkChanged(webBrowser As tbWebBrowserEx, blnIsConnected As Boolean, dev As AirDevice)
    End Sub

    Public Shared Sub NetworkChanged(webBrowser As BrowserTabUserControl, blnIsConnected As Boolean, dev As AirDevice)
    End Sub

    Public Shared Sub UpdateNearbyInfo(webBrowser As WebBrowser, strName As String, strDescriptioin As String, blnHasChat As Boolean, blnCanAddToFriend As Boolean, blnHasLoggin As Boolean, strIconPath As String, dev As AirDevice)
    End Sub

    Public Shared Sub WebBrowserNewMessage(sender As BrowserTabUserControl, message As String)
    End Sub

    Public Shared Sub WebBrowserNewMessage(sender As WebBrowser, message As String)
    End Sub

    Public Shared Sub ShowContact(webBrowser As WebBrowser, strContactJson As String)
    End Sub

    Public Shared Sub ShowMessage(webBrowser As WebBrowser, strMessageJson As String)
    End Sub

    Public Shared Sub DeleteMessage(webBrowser As WebBrowser, strMessageJson As String)
    End Sub

    Public Shared Sub SwitchDeleteState(webBrowser As WebBrowser, strMessageJson As String)
    End Sub

    Public Shared Sub UpdateMessageStatus(webBrowser As WebBrowser, strMessageJson As String)
    End Sub

    Public Shared Sub ClearMessage(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub AddContacts(webBrowser As WebBrowser, stContactList As String)
    End Sub

    Public Shared Sub GetContacts(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub AppendMessage(webBrowser As WebBrowser, stMessage As String)
    End Sub

    Public Shared Sub ClearAllMessageContact(webBrowser As WebBrowser)
    End Sub

    ''' <summary>
    ''' This is the only public method in the file that takes no browser control. It receives the
    ''' text and a function title as two separate strings.
    ''' </summary>
    Public Shared Sub LogException(text As String, funcTitle As String)
    End Sub

    Public Shared Sub NewMessageAddContact(webBrowser As WebBrowser, stContacts As String)
    End Sub

    Public Shared Sub ResetMessageContact(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub RenderView(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub RenderView(webBrowser As BrowserTabUserControl)
    End Sub

    Public Shared Sub ResetFileTransfer(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub ShowCallLog(webBrowser As WebBrowser, strCallLogJson As String)
    End Sub

    Public Shared Sub ShowUserInfo(webBrowser As WebBrowser, strcUserInfoJson As String)
    End Sub

    Public Shared Sub SetCropImage(webBrowser As WebBrowser, strcUserInfoJson As String)
    End Sub

    Public Shared Sub SetCropResult(webBrowser As WebBrowser, strcUserInfoJson As String)
    End Sub

    Public Shared Sub ShowNotify(webBrowser As WebBrowser, strCallLogJson As String)
    End Sub

    Public Shared Sub ShowAppNotify(webBrowser As WebBrowser, strAppNotifyJson As String)
    End Sub

    Public Shared Sub ClearUnreadAppNotify(webBrowser As WebBrowser, strClearUnreadAppNotifyJson As String)
    End Sub

    Public Shared Sub SetAppNoDisturb(webBrowser As WebBrowser, strSetAppNoDisturbJson As String)
    End Sub


    Public Shared Sub ClearAllAppNotify(webBrowser As WebBrowser)
    End Sub


    Public Shared Sub OperationAppNotify(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub ClearAllSyetemNotify(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub ShowSystemNotify(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub SetSystemNotifyState(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub OperationSystemNotify(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub AddEmailFile(webBrowser As WebBrowser, strJson As String)
    End Sub

    ''' <summary>
    ''' The email and feedback attachment methods mirror the file-transfer ones (add, progress,
    ''' speed, operation, state, attribute, error, clear). However, they accept only WebBrowser and
    ''' take no AirDevice parameter.
    ''' </summary>
    Public Shared Sub UpdateEmailFileProgress(webBrowser As WebBrowser, strID As String, strProcesss As String)
    End Sub

    Public Shared Sub UpdateEmailFileSpeed(webBrowser As WebBrowser, strID As String, strSpeed As String)
    End Sub

    Public Shared Sub FileEmailOperation(webBrowser As WebBrowser, strID As String, strAction As String)
    End Sub

    Public Shared Sub SetEmailFileState(webBrowser As WebBrowser, strID As String, strState As String)
    End Sub

    Public Shared Sub ChangeEmailFileAttribute(webBrowser As WebBrowser, strID As String, strKey As String, strValue As String)
    End Sub

    ''' <summary>
    ''' As with files, the attribute update comes in two forms, separate key/value strings or one
    ''' JSON string, and the argument count selects between them.
    ''' </summary>
    Public Shared Sub ChangeEmailFileAttribute(webBrowser As WebBrowser, strID As String, strJson As String)
    End Sub

    Public Shared Sub ShowEmailFileError(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub SetEmailAddFileEnable(webBrowser As WebBrowser, blnEnable As Boolean)
    End Sub

    Public Shared Sub ClearAllEmailFile(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub AddEmailContact(webBrowser As WebBrowser, stContactList As String)
    End Sub

    Public Shared Sub AddFeedbackFile(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub UpdateFeedbackFileProgress(webBrowser As WebBrowser, strID As String, strProcesss As String)
    End Sub

    Public Shared Sub UpdateFeedbackFileSpeed(webBrowser As WebBrowser, strID As String, strSpeed As String)
    End Sub

    Public Shared Sub FileFeedbackOperation(webBrowser As WebBrowser, strID As String, strAction As String)

    End Sub

    Public Shared Sub SetFeedbackFileState(webBrowser As WebBrowser, strID As String, strState As String)
    End Sub

    Public Shared Sub ChangeFeedbackFileAttribute(webBrowser As WebBrowser, strID As String, strKey As String, strValue As String)

    End Sub

    Public Shared Sub ChangeFeedbackFileAttribute(webBrowser As WebBrowser, strID As String, strJson As String)
    End Sub

    Public Shared Sub ShowFeedbackFileError(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub DeviceChangedInFeedback(webBrowser As WebBrowser, strJson As String)
    End Sub

    Public Shared Sub ClearAllFeedbackFile(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub ShowFeedbackSuccess(webBrowser As WebBrowser)
    End Sub

    Public Shared Sub AddClipBoard(webBrowser As WebBrowser, args As AirClipboardArgs)
    End Sub

    Public Shared Sub ChangeClipBoard(webBrowser As WebBrowser, args As AirClipboardArgs)
    End Sub

    ''' <summary>
    ''' The parameter types match the three shared USB fields above. Because usi is Optional and
    ''' defaults to Nothing, callers that leave it out pass Nothing for the ADB details.
    ''' </summary>
    Public Shared Sub UpdateUSBADBState(webBrowser As BrowserTabUserControl, state As USBEnrollmentViaWebState, dev As UsbDevice, Optional usi As USBADBStateInfo = Nothing)
    End Sub

    Public Shared Sub AddADBUSBDevice(webBrowser As BrowserTabUserControl, devices As List(Of UsbDevice))
    End Sub

    Public Shared Sub RemoveADBUSBDevice(webBrowser As BrowserTabUserControl, devices As List(Of UsbDevice))
    End Sub

    ''' <summary>
    ''' Takes the provision list as one preformatted string and not as a device list, unlike
    ''' AddADBUSBDevice and RemoveADBUSBDevice.
    ''' </summary>
    Public Shared Sub FetchProvisionListADBUSBDevice(webBrowser As BrowserTabUserControl, strLst As String)
    End Sub

    Public Shared Sub SendErrorLogsRes(webBrowser As BrowserTabUserControl, code As Integer)
    End Sub

    ''' <summary>
    ''' This takes USBWebState, not the USBEnrollmentViaWebState enum used by UpdateUSBADBState and
    ''' the shared field. Values of the two enums are not interchangeable between these methods.
    ''' </summary>
    Public Shared Sub UpdateUSBState(webBrowser As BrowserTabUserControl, state As USBWebState, dev As UsbDevice)
    End Sub

    ''' <summary>
    ''' Add and remove each take the full device List, so a single call can carry several devices at
    ''' once.
    ''' </summary>
    Public Shared Sub AddUSBDevice(webBrowser As BrowserTabUserControl, devices As List(Of UsbDevice))
    End Sub

    Public Shared Sub RemoveUSBDevice(webBrowser As BrowserTabUserControl, devices As List(Of UsbDevice))
    End Sub
End Class
