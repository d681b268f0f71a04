''' <summary>
''' Declares sets of named Integer values that the rest of the client uses for UI states, connection
''' and transfer progress, error codes, view modes and option choices, with no logic of their own.
''' Where a set has a 0 member, a field left at its default holds that member. Sets with no 0 member
''' have no name for the default value. CellButtonStyle and ToolBarButtonType mostly use powers of
''' two, so their members can be combined with Or. Several sets reuse a member name with a different
''' number, so a value should be converted from one set to another by name, not through Integer.
''' </summary>
Public Enum ActionFuncType As Integer
    None = 0
    Site = 1
    App = 2
    Music = 3
    Ringtone = 4
    Video = 5
    Photo = 6
    EBook = 7
    Course = 8
End Enum

''' <summary>
''' Rotate is 0, so an ActionMenuType field that was never assigned reads as Rotate rather than as
''' "no action".
''' </summary>
Public Enum ActionMenuType As Integer
    Rotate = 0
    Definition = 1
    Video = 2
    Screenshot = 3
    Restart = 4
End Enum

Public Enum AirAddFriendType As Integer
    VariableEmail = 0
    FixedEmail = 1
    RemoveFriend = 2
    VerifyFriend = 3
    InviteFriend = 4
End Enum

Public Enum AirDataGridViewRowFocusType As Integer
    Selected = 0
    MouseHover = 1
End Enum

Public Enum AirDataGridViewRowOperation As Integer
    None = 0
    BadgeNumber = 1
    Delete = 2
    Deleteing = 3
    RightArrow = 4
    BlackList = 5
    BackListOpen = 6
    BackListClose = 7
End Enum

Public Enum AirDeviceControlState As Integer
    MyDevice = 0
    Nearyby = 1
    Friends = 2
End Enum

''' <summary>
''' Numbers differ from AirDeviceControlState: Nearby is 0 here but Nearyby is 1 there, and Friends
''' is 1 here but 2 there, so an Integer cast between the two sets picks the wrong member.
''' </summary>
Public Enum AirDeviceListviewType As Integer
    Nearby = 0
    Friends = 1
End Enum

Public Enum AirIMETipType As Integer
    AirIME = 0
    RemoteSupport = 1
End Enum

''' <summary>
''' Values run from 0 to 14 with no gaps, and ToString returns the upper-case names as written, for
''' example "CHANGE_PASSWORD" for 1.
''' </summary>
Public Enum AirKnockOutType As Integer
    KNOCKOUT = 0
    CHANGE_PASSWORD = 1
    SERVER_DISCONNECTED = 2
    UNBIND_PC = 3
    JWT_TOKEN_FAILED = 4
    BUSINESS_ACCOUNT_REMOVED = 5
    REMOTESUPPORT_ACCOUNT_REMOVED = 6
    BUSINESS_SUBACCOUNT_REMOVED = 7
    BUSINESS_OBSERVER_EXPIRED = 8
    BUSINESS_FORBIDDEN_USER = 9
    BUSINESS_FORBIDDEN_ADMIN = 10
    BUSINESS_TO_BASIC = 11
    BUSINESS_USER_EXPIRED = 12
    BUSINESS_MAIN_USER_REMOVED = 13
    BUSINESS_USER_INFO_CHANGE = 14
End Enum

Public Enum AirMirrorHintButtonBg As Integer
    Primary = 0
    Secondnary = 1
End Enum

''' <summary>
''' [Select] is bracketed only because Select is a Visual Basic keyword; after a dot it can be
''' written plainly, as AirTabControlButtonType.Select.
''' </summary>
Public Enum AirTabControlButtonType As Integer
    None = 0
    Dailog = 1
    AirCloud = 2
    [Select] = 3
    AirIME = 4
    AirMirror = 5
    FileManagment = 6
End Enum

Public Enum AirViewMode As Integer
    RS_AR = 0
    RS_Screenshot = 1
    RootOrNonRoot = 2
    Accessibility = 3
    AccessibilityV2 = 4
End Enum

''' <summary>
''' Each member from Backup to BackupUnlock is a distinct power of two, except CrakedInfo, so styles
''' are combined with Or and tested with And. All is -1, which has every bit set, so All And x gives
''' x for any member. CrakedInfo is 3, the same bits as Backup Or Uninstall. The set has no Flags
''' attribute, so ToString of a combination that matches no member prints only the number: Backup Or
''' Cancel (1 + 4) gives "5".
''' </summary>
Public Enum CellButtonStyle As Integer
    All = -1
    None = 0
    Backup = 1
    Uninstall = 2
    Cancel = 4
    Failed = 8
    OneButton = 16
    BackupFolder = 32
    Reinstall = 64
    Info = 128
    Ignore = 256
    Playing = 512
    Paused = 1024
    FileNoExist = 2048
    Edit = 4096
    Progress = 8192
    Document = 16384
    CrakedInfo = 3
    BackupLock = 32768
    BackupUnlock = 65536
    Button = 40000
End Enum

Public Enum CloseVNCType As Integer
    None = 0
    KeepAlive = 1
    DirectClose = 2
End Enum

Public Enum CommonMsgContentType As Integer
    Accept = 0
    Reply = 1
End Enum

''' <summary>
''' None (0) means no error, and the other codes run from 1 to 38 with no gaps. [Return] is
''' bracketed because Return is a keyword. Enum.IsDefined reports any value outside 0 to 38 as
''' undefined.
''' </summary>
Public Enum ConnectVncErrorType As Integer
    None = 0
    [Return] = 1
    NoSupportDevice = 2
    AndroidMinNonsupport = 3
    AndroidMaxNonsupport = 4
    UpgradeAirDroid = 5
    ConnectFailure = 6
    ServerConnectFailure = 7
    EnterpriseBlacklist = 8
    NoSupportVnc = 9
    ConnectDisconnect = 10
    FlowBeyond = 11
    UpgradePlugin = 12
    NotRoot = 13
    WillSupportAddon = 14
    RootDeny = 15
    RootFailure = 16
    StartAirMirrorTimeout = 17
    StartAirMirrorTimeoutToNoRoot = 18
    KillAirMirrorServiceFailure = 19
    StartAirMirrorServiceFailure = 20
    StartWebSocketAirMirrorFailed = 21
    WebsocketNotRecvImage = 22
    ScreenshotAuthFailed = 23
    ScreenshotFailure = 24
    CameraGuide = 25
    ScreenshotNotRecvImage = 26
    StartCameraFailed = 27
    CameraPermissionDenied = 28
    CameraUsedByOtherAccount = 29
    AirMirrorUsedByOtherAccount = 30
    NoCamera = 31
    CameraDisable = 32
    NeedVerifyPhone = 33
    MustVerifyPhone = 34
    ScreenshotLockScreen = 35
    UpdateShareCode = 36
    RemoteSupportDisconnect = 37
    PolicyPermission = 38
End Enum

''' <summary>
''' PemissionDenied is -4 while the other members are 0 and 1, so the values -3 to -1 and 2 upward
''' name nothing.
''' </summary>
Public Enum ContactLoadingResult As Integer
    Success = 0
    ConnectFailed = 1
    PemissionDenied = -4
End Enum

Public Enum ContactRowType As Integer
    Device = 0
    DeviceRS = 1
    Contact = 2
    Group = 3
    GroupRS = 4
    GroupHeader = 5
    SendByEmail = 6
    NoDevice = 7
    NoDeviceRS = 8
    NoFriend = 9
    HomePage = 10
    SOS = 11
    BusinessGuide = 12
    USB = 13
    PushFile = 14
    DeviceWall = 15
    Nearby = 16
    Friends = 17
    SystemNotification = 18
    NoNearbyDevice = 19
    USBEnrollmenVia = 20
End Enum

Public Enum ContactState As Integer
    Loading = 0
    Success = 1
    Empty = 2
    Failed = 3
End Enum

''' <summary>
''' Values run from 0 to 20 with no gaps. Others is 0, so a status that was never set reads as
''' Others, not Waiting.
''' </summary>
Public Enum DownloadStatus As Integer
    Others = 0
    Waiting = 1
    Downloading = 2
    DownloadCancel = 3
    DownloadSucceed = 4
    DownloadFailed = 5
    DownloadDeleted = 6
    DownloadCombining = 7
    CheckFamilyUnPass = 8
    Installing = 9
    Transfering = 10
    InstallSucceed = 11
    InstallUnSucceed = 12
    FileNotExist = 13
    Nomal = 14
    ComputeUrl = 15
    UrlError = 16
    JudgeExistBefore = 17
    JudgeExisted = 18
    JudgeNotExist = 19
    HashError = 20
End Enum

Public Enum EmojiGroupType As Integer
    None = 0
    People = 1
    Nature = 2
    FoodAndDrink = 3
    Celebration = 4
    Activity = 5
    TravelAndPlaces = 6
    ObjectsSymbols = 7
End Enum

Public Enum ExportType As Integer
    Txt = 0
    Excel = 1
    CSV = 2
End Enum

Public Enum FileFormType As Integer
    FileSystem = 0
    UDisk = 1
    Document = 2
    FileSharing = 3
    Video = 4
    EBook = 5
    FileSharingApp = 6
    Photo = 7
End Enum

''' <summary>
''' No member has the value 2, because CopyAndReplace is 1 and CopyNew is 3. CType(2, FileOperate)
''' still compiles, but Enum.IsDefined returns False for it.
''' </summary>
Public Enum FileOperate As Integer
    None = 0
    CopyAndReplace = 1
    CopyNew = 3
    Skip = 4
    Cancel = 5
End Enum

Public Enum FlatingButtonConcealDirection As Integer
    Left = 0
    Right = 1
End Enum

Public Enum FlatingButtonView As Integer
    Normal = 0
    NormalToConceal = 1
    Conceal = 2
    ConcealToNormal = 3
End Enum

Public Enum FloatingEmptyGuideStyle As Integer
    NoNotification = 0
    NoMyDevice = 1
    NoNearbyDevice = 2
    NoFriend = 3
End Enum

Public Enum ImeMirrorSelectType As Integer
    None = 0
    AirIME = 1
    AirMirror = 2
End Enum

Public Enum ImportType As Integer
    None = 0
    Music = 1
    Ringtone = 2
    WallPaper = 3
    Alarm = 4
    Notification = 5
End Enum

Public Enum LoginFormState As Integer
    Login = 0
    NoBindingDevice = 1
    AddDevice = 2
    UpdateDevice = 3
End Enum

Public Enum MainButtonType As Integer
    SaveToPC = 0
    DownloadToPC = 1
    UploadToDevice = 2
    ApplyToCover = 3
    Invisible = 4
End Enum

''' <summary>
''' None is 9, not 0, so a MediaKey field left at its default is MusicLocal, and "no media" has to
''' be assigned as None explicitly.
''' </summary>
Public Enum MediaKey As Integer
    MusicLocal = 0
    MusicDevice = 1
    Video = 2
    Podcast = 3
    Ringtone = 4
    RingtoneLocal = 5
    EBook = 6
    VoiceMemo = 7
    Temp = 8
    None = 9
End Enum

''' <summary>
''' Members start at 1, so the default value 0 is not one of the named upload types.
''' </summary>
Public Enum MediaUploadType As Integer
    MyMusic = 1
    MyRingtone = 2
    MyNotify = 3
    MyAlarm = 4
End Enum

''' <summary>
''' There is no 0 member, so a MessageStatus that was never assigned is neither Sending, Failure nor
''' Succeed.
''' </summary>
Public Enum MessageStatus As Integer
    Sending = 1
    Failure = 2
    Succeed = 3
End Enum

Public Enum ModuleType As Integer
    None = 0
    File = 1
    Notify = 2
    SMS = 3
    Calllog = 4
    Contact = 5
    FileManagement = 6
    VNC = 7
    SendByEmail = 8
    NoDeviceRS = 9
    RSConnection = 10
    RSConnectionPrompt = 11
    NoDevice = 12
    Message = 13
    NewMessage = 14
    PrivacyNewMessage = 15
End Enum

Public Enum NeighborInfoType As Integer
    Searching = 0
    NoBonjour = 1
    NoFriend = 2
    FailedToStartBonjour = 3
End Enum

Public Enum OperationStatus As Integer
    None = 0
    ImportMusic = 1
    ExportMusic = 2
    EditMusic = 3
    DeleteMusic = 4
    SetRingtone = 5
End Enum

Public Enum PackageSource As Integer
    iTunes = 1
    Others = 2
End Enum

Public Enum ProgressAction As Integer
    SyncPrepair = 0
    Prepair = 1
    CreateThumbnail = 2
    Transfer = 3
    UpdateDatabase = 4
    Completed = 5
    Delete = 6
    DownloadApp = 7
    Failure = 8
    CombineApp = 9
    Processing = 10
End Enum

Public Enum ProgressStyle As Integer
    None = 0
    Button = 1
    Progress = 2
    DownloadProgress = 3
    UnsureProgress = 4
    Failed = 5
    Text = 6
    OneButton = 7
    BackupFolder = 8
    Reinstall = 9
    FileTransfering = 10
    FileTransfered = 11
    AirDevice = 12
    TransferFailed = 13
    ConnectingDevice = 14
    Waiting = 15
End Enum

Public Enum PromptMessageState As Integer
    None = 0
    IngPrintScreen = 1
    SuccessPrintScreen = 2
    SuccessPrintScreenToClip = 3
    FailurePrintScreen = 4
    IngSwitchOtherIme = 5
    SuccessSwitchOtherIme = 6
    FailureSwitchOtherIme = 7
    IngSwitchAirIme = 8
    SuccessSwitchAirIme = 9
    FailureSwitchAirIme = 10
    StartVideo = 11
    StopVideo = 12
    SuccessVideo = 13
    FailureVideo = 14
    SwitchingCamera = 15
    FailedToFlashOn = 16
    Processing = 17
    PosProcessing = 18
    SwitchingDefinition = 19
    OperationFailed = 20
    Update = 21
    AccessibilityDisabled = 22
    AccessibilityNotStarted = 23
    AccessibilityPolicyDisablePower = 24
    NeedAndroidO = 25
    AudioFailed = 26
    AudioPermissionDenied = 27
    CtrlKeyDropText = 28
    OpenIMETip = 29
    ExitKioskProcessing = 30
    Mini = 31
End Enum

Public Enum PushStep As Integer
    Step1 = 0
    Step2 = 1
    Step3 = 2
End Enum

Public Enum RefreshUIType As Integer
    None = 0
    Switch = 1
    Rotate = 2
    Recording = 3
    PromptMessage = 4
    SizeChanged = 5
End Enum

Public Enum RemoteSupportMouseType As Integer
    Forbid = 0
    Gesture = 1
    None = 2
    Rectangle = 3
    Circle = 4
    Arrow = 5
    Text = 6
    Path = 7
End Enum

Public Enum SafeModeTipType As Integer
    Enable = 0
    Disable = 1
    DisableWhenException = 2
    Quit = 3
    Basic = 4
    Exception = 5
    BasicMember = 6
End Enum

Public Enum SortType As Integer
    ASC = 0
    DESC = 1
End Enum

Public Enum SwapDirection As Integer
    Click = 1
    LongClick = 2
    Left = 3
    Right = 4
    Up = 5
    Down = 6
End Enum

''' <summary>
''' The member names are lower case, so ToString gives "facebook", and Enum.Parse without ignoreCase
''' rejects "Facebook".
''' </summary>
Public Enum ThirdPartyType As Integer
    facebook = 0
    google = 1
    twitter = 2
End Enum

''' <summary>
''' Prev shares 1 with Path and Next shares 2 with Size, so ToolBarButtonType.Prev =
''' ToolBarButtonType.Path is True, and ToString on 1 or 2 may return either name. Close is 0, so x
''' And Close is always 0.
''' </summary>
Public Enum ToolBarButtonType As Integer
    Close = 0
    Path = 1
    Size = 2
    Prev = 1
    [Next] = 2
    RotateRight = 4
    RotateLeft = 8
    Delete = 16
    SuitSize = 32
    RealSize = 64
    Edit = 128
    ZoomIn = 256
    ZoomOut = 512
    WeiBo = 1024
    Main = 2048
    WeiBo2 = 4096
    Screenshot = 8192
    Light = 16834
End Enum

Public Enum TreeNodeType As Integer
    Device = 0
    FileSearch = 1
    MyFavorite = 2
    iPod = 3
    UDisk = 4
    Ringtones = 5
    iBooks = 6
    VoiceMemo = 7
    Cydia = 8
    PxlInstall = 9
    Installous = 10
    SystemApp = 11
    UserApp = 12
    Media = 13
    Root = 14
    Other = 15
    FileSharing = 16
    Document = 17
    Video = 18
    Common = 19
    FileSystem = 20
    FileSharingApp = 21
    PhotoLibrary = 22
    LocalPhoto = 23
    TransferList = 24
End Enum

Public Enum TwoFactorAuthViewStyle As Integer
    AuthCode = 0
    BackupCode = 1
    Setting = 2
End Enum

Public Enum USBConnectState As Integer
    None = 0
    WaitingForDevice = 1
    Connecting = 2
    NeedEnableUSBDebug = 3
    FileIsNotExistStatus = 4
    GainingDriverFiles = 5
    StartedStatus = 6
    Downloading = 7
    DownloadFailed = 8
    StartInstall = 9
    InstallFailed = 10
    Offline = 11
    Unauthorized = 12
    NoDevice = 13
End Enum

''' <summary>
''' The negative members, NoDebug through DaemonFailed (-1 to -5), are set apart from None (0) and
''' the states 1 to 9 by their sign alone.
''' </summary>
Public Enum USBEnrollmentViaWebState As Integer
    None = 0
    NoDevice = 1
    Connecting = 2
    DeployPage = 3
    SelectRegisterPage = 4
    RegistersucceedPage = 5
    InstallingDriver = 6
    DaemonDowmloadind = 7
    DaemonInstalling = 8
    DaemonInstall = 9
    NoDebug = -1
    ConnectFailed = -2
    InstallDriverFailed = -3
    OwnerJurisdictionFailed = -4
    DaemonFailed = -5
End Enum

''' <summary>
''' Shares names with USBEnrollmentViaWebState but not every number. NoDevice, Connecting, NoDebug,
''' ConnectFailed and InstallDriverFailed match. InstallingDriver is 4 here and 6 there, and -4 is
''' NoAirDroidBiz here but OwnerJurisdictionFailed there. There is no 0 member.
''' </summary>
Public Enum USBWebState As Integer
    NoDevice = 1
    Connecting = 2
    ConnectSuccess = 3
    InstallingDriver = 4
    NoDebug = -1
    ConnectFailed = -2
    InstallDriverFailed = -3
    NoAirDroidBiz = -4
End Enum

Public Enum UninstallState As Integer
    Normal = 0
    Waiting = 1
    UnInstalling = 2
    UnInstallSucceed = 3
    UnInstallUnSucceed = 4
    CancelUnInstall = 5
    UnInstallCompleted = 6
End Enum

''' <summary>
''' Unknown is -1, which leaves 0 for FromDevice, so a ViewType field left at its default reads as
''' FromDevice, not Unknown.
''' </summary>
Public Enum ViewType As Integer
    Unknown = -1
    FromDevice = 0
    FromPC = 1
    FromWeb = 2
    Screenshot = 3
End Enum

Public Enum WallpaperLoaclType As Integer
    iPhone = 0
    iPad = 1
    Android = 2
End Enum

Public Enum frmDriverProgressView As Integer
    Real = 0
    Fake = 1
End Enum

Public Enum frmDriverView As Integer
    Downloading = 0
    Install = 1
    DownloadFailure = 2
    InstallFailure = 3
End Enum

''' <summary>
''' The first three values match AirDeviceControlState (Device/MyDevice 0, Nearby/Nearyby 1, Friends
''' 2), and Notification adds 3.
''' </summary>
Public Enum frmFloatingFormViewStyle As Integer
    Device = 0
    Nearby = 1
    Friends = 2
    Notification = 3
End Enum

Public Enum frmToNewestType As Integer
    None = 0
    Clipboard = 1
    AirIME = 2
    AirCloud = 3
    VideoBackup = 4
End Enum

''' <summary>
''' [Error] and [Stop] are bracketed because Error and Stop are Visual Basic keywords.
''' </summary>
Public Enum tbMessageBoxIcon As Integer
    None = 0
    Asterisk = 1
    [Error] = 2
    Exclamation = 3
    Hand = 4
    Information = 5
    Question = 6
    [Stop] = 7
    Warning = 8
    Sendlog = 9
    SafeMode = 10
    RemoteControlClose = 11
    RemoteSupportEnd = 12
    Voip = 13
End Enum

Public Enum ucViewType As Integer
    SuitSize = 0
    SourceSize = 1
    ZoomInOrOut = 2
    Disconnected = 3
End Enum
