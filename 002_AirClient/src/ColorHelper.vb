''' <summary>
''' Holds the application's shared palette as Public Shared Color fields, each parsed from a
''' "#RRGGBB" string by ColorTranslator.FromHtml or taken from a named Color when the class is first
''' used, plus overloaded background-image getters keyed by color and anchor side. The fields are
''' not ReadOnly, so assigning one changes the value every later reader sees across the process.
''' Color is a structure, so a control that copied a value earlier keeps its old color. Several
''' fields hold the same hex value but are separate fields, so changing one leaves its twins as they
''' are.
''' </summary>
Public Class ColorHelper
    ''' <summary>
    ''' Shared field initializers run in source order inside the type initializer. A string FromHtml
    ''' cannot parse would throw there and surface as a TypeInitializationException on the first use
    ''' of any member.
    ''' </summary>
    Public Shared BackgroupColor As Color = ColorTranslator.FromHtml("#FAFAFA") '背景颜色
    ''' <summary>
    ''' FromHtml("#FFFFFF") has the same ARGB as Color.White but is not a named known color, so
    ''' Equals and dictionary lookups treat it as different from Color.White; compare with ToArgb
    ''' when only the value matters.
    ''' </summary>
    Public Shared AirCloudBackColor As Color = ColorTranslator.FromHtml("#FFFFFF")
    Public Shared FocusBackgroupColor As Color = ColorTranslator.FromHtml("#E1E1E1") '焦点背景颜色
    Public Shared ButtonWhiteTextColor As Color = ColorTranslator.FromHtml("#FFFFFF") '白字颜色
    Public Shared SeparateColor As Color = ColorTranslator.FromHtml("#E9E9E9") '分隔线颜色
    Public Shared ImageOutline As Color = ColorTranslator.FromHtml("#D2D8D3") '图片边框颜色
    ''' <summary>
    ''' Color.White is a named known color, so it is not Equal to the FromHtml-built white fields
    ''' even though their ARGB values match.
    ''' </summary>
    Public Shared GroupRowBackgroupColor As Color = Color.White '右键菜单背景颜色
    Public Shared AirMirrorBackgroupColor As Color = ColorTranslator.FromHtml("#FEFEFE") 'AirMirror背景
    Public Shared AirMirrorLoadingTextColor As Color = ColorTranslator.FromHtml("#F0F0F0") 'AirMirror背景文字颜色
    Public Shared FloatingFoucsTextColor As Color = ColorTranslator.FromHtml("#8F8F8F") '浮窗焦点时的文字颜色
    Public Shared CheckboxDisabletextColor As Color = ColorTranslator.FromHtml("#9B9B9B") '复选框文字不可用时的颜色
    Public Shared CheckboxEnableTextColor As Color = Color.Black '复选框的文字可用时的颜色
    Public Shared FloatingBackColor As Color = Color.White '浮窗背景颜色
    Public Shared TextColor As Color = Color.Black '默认文字颜色
    Public Shared DeviceListViewBackColor As Color = Color.White '设备列表背景颜色

    Public Shared BusinessFileBg As Color = ColorTranslator.FromHtml("#F6F6F6")

    Public Shared BusinessDisableTextColor As Color = ColorTranslator.FromHtml("#CDCDCD")

    Public Shared BusinessSpliterColor As Color = ColorTranslator.FromHtml("#CCCCCC")
    Public Shared BusinessLogin As Color = ColorTranslator.FromHtml("#C1C1C1")
    ''' <summary>
    ''' Same hex as SafeModeBgColor; the two are independent fields, so retheming one does not move
    ''' the other.
    ''' </summary>
    Public Shared BusinessLoginActiveLink As Color = ColorTranslator.FromHtml("#1395F1")
    Public Shared BusinessCheckboxTextColor As Color = ColorTranslator.FromHtml("#999999")
    ''' <summary>
    ''' FromHtml ignores the case of hex digits, so lowercase values like this one parse the same as
    ''' uppercase ones.
    ''' </summary>
    Public Shared BusinessTipTextColor As Color = ColorTranslator.FromHtml("#6d7177")

    Public Shared FileTransferListNodeProcessBgColor As Color = ColorTranslator.FromHtml("#d8f4df")
    Public Shared FileTransferListNodeProcessColor As Color = ColorTranslator.FromHtml("#2bbc4e")
    Public Shared USBDebugGuideBackColor As Color = ColorTranslator.FromHtml("#F3F3F3")
    Public Shared AirMirrorSubButtonTextColor As Color = ColorTranslator.FromHtml("#545454")
    Public Shared NearbySearchingTextColor As Color = ColorTranslator.FromHtml("#555555")
    Public Shared AirSOSTextColor As Color = ColorTranslator.FromHtml("#737373")
    Public Shared NearbyTransferListNameTextColor As Color = ColorTranslator.FromHtml("#404040")
    Public Shared NearbyTransferListSizeTextColor As Color = ColorTranslator.FromHtml("#808080")
    Public Shared DataGridViewTextColor As Color = Color.Black
    Public Shared BusinessPushFileComponentBg As Color = ColorTranslator.FromHtml("#F8F8F8")
    Public Shared BusinessPushFileButtonTextColor As Color = ColorTranslator.FromHtml("#55A1ED")
    ''' <summary>
    ''' Shares its hex with AirCloudBackColor and ButtonWhiteTextColor but is a separate field.
    ''' </summary>
    Public Shared BusinessPushFileResultSeperatorColor As Color = ColorTranslator.FromHtml("#FFFFFF")
    Public Shared USBDebugGuideTitleTextColor As Color = ColorTranslator.FromHtml("#4A4A4A")
    Public Shared USBDebugGuideSubTitleTextColor As Color = ColorTranslator.FromHtml("#646464")
    Public Shared AirImeUSBTextColor As Color = ColorTranslator.FromHtml("#55a0ec")
    Public Shared AirCloudVideoLinkColor As Color = ColorTranslator.FromHtml("#267AD8")
    Public Shared AirMirrorViewSettingLink As Color = ColorTranslator.FromHtml("#1777ff")
    Public Shared PhoneDataAuthLinkColor As Color = ColorTranslator.FromHtml("#409EFF")
    Public Shared ImageViewRetryLinkColor As Color = ColorTranslator.FromHtml("#37A3FF")
    Public Shared FloatingBgColor As Color = ColorTranslator.FromHtml("#42c662")
    ''' <summary>
    ''' Same hex as BusinessGroupDeviceCountTextColor; they are separate fields.
    ''' </summary>
    Public Shared FileManagementStatePanelBg As Color = ColorTranslator.FromHtml("#ababab")
    ''' <summary>
    ''' Same hex as BusinessFileBg.
    ''' </summary>
    Public Shared HomePageToolPanelBg As Color = ColorTranslator.FromHtml("#F6F6F6")
    Public Shared ShareCodeFocusedColor As Color = ColorTranslator.FromHtml("#59c662")
    Public Shared BusinessGroupDeviceCountTextColor As Color = ColorTranslator.FromHtml("#ababab")
    Public Shared BusinessRemarkTextColor As Color = ColorTranslator.FromHtml("#A4A4A4")
    ''' <summary>
    ''' Low, mid and high battery colors are three separate fields; this class holds no charge
    ''' thresholds for choosing among them.
    ''' </summary>
    Public Shared BusinessLowBatteryColor As Color = ColorTranslator.FromHtml("#ef5f5f")
    Public Shared BusinessMidBatteryColor As Color = ColorTranslator.FromHtml("#e1b452")
    Public Shared BusinessHighBatteryColor As Color = ColorTranslator.FromHtml("#6ADA84")
    Public Shared BusinessPushFileBgColor As Color = ColorTranslator.FromHtml("#F7F8FA")
    Public Shared BusinessPushFileTaskStatusTextColor As Color = ColorTranslator.FromHtml("#878787")
    Public Shared BusinessPushFileFailedTextColor As Color = ColorTranslator.FromHtml("#F56C6B")
    Public Shared BusinessPushFileWarningTextColor As Color = ColorTranslator.FromHtml("#FF9000")
    Public Shared BusinessPushFileSuccessTextColor As Color = ColorTranslator.FromHtml("#3CAC57")
    Public Shared BusinessPushDeleteTaskTextColor As Color = ColorTranslator.FromHtml("#F4333C")
    Public Shared BusinessSeparatorBgColor As Color = ColorTranslator.FromHtml("#D8D8D8")
    Public Shared BusinessButtonDisableTextColor As Color = ColorTranslator.FromHtml("#AAAAAA")
    Public Shared RemoteSupportVoipConnectingBgColor As Color = ColorTranslator.FromHtml("#ECECEC")
    Public Shared RemoteSupportVoipBgColor As Color = ColorTranslator.FromHtml("#E5F4FF")

    Public Shared RemoteSupportTextColor As Color = ColorTranslator.FromHtml("#0C91EF")

    Public Shared RemoteTitleTextColor As Color = ColorTranslator.FromHtml("#464F60")
    Public Shared RemoteSupportEnterShareCodeTitleTextColor As Color = ColorTranslator.FromHtml("#5B5F66")
    Public Shared RemoteSupportTipTextColor As Color = ColorTranslator.FromHtml("#6D6D6D")
    ''' <summary>
    ''' Same hex as RemoteSupportEnterShareCodeTitleTextColor.
    ''' </summary>
    Public Shared RemoteSupportHistoryRemarkTextColor As Color = ColorTranslator.FromHtml("#5B5F66")
    Public Shared RemoteSupportHistoryCodeTextColor As Color = ColorTranslator.FromHtml("#BEBEBE")
    Public Shared RemoteSupportGuideTitleTextColor As Color = ColorTranslator.FromHtml("#0B0C10")
    Public Shared RemoteSupportGuideTipTextColor As Color = ColorTranslator.FromHtml("#666B75")
    Public Shared AirMirrorHintOrTextColor As Color = ColorTranslator.FromHtml("#878D9A")
    Public Shared AirMirrorHintTextColor As Color = ColorTranslator.FromHtml("#4D4C5A")
    Public Shared SpellErrorTextBackColor As Color = ColorTranslator.FromHtml("#CE0000")
    Public Shared RemoteSupportWarningTextColor As Color = ColorTranslator.FromHtml("#ED9F47")
    Public Shared SafeModeBgColor As Color = ColorTranslator.FromHtml("#1395F1")
    Public Shared SafeModeErrorBgColor As Color = ColorTranslator.FromHtml("#F56D6A")
    Public Shared NormalModeBgColor As Color = ColorTranslator.FromHtml("#EBEDEF")

    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned. Color keys compare named state as
    ''' well as ARGB, so an entry stored under Color.White is not found with FromHtml("#FFFFFF").
    ''' </summary>
    Public Shared DicBackgroupImage As Dictionary(Of Color, Dictionary(Of AnchorStyles, Image))

#Region "获取背景图片"
    ''' <summary>
    ''' 获取背景图片
    ''' </summary>
    ''' <param name="backColor">背景颜色</param>
    ''' <param name="separateColor">分隔线颜色</param>
    ''' <param name="ancho">分隔线位置</param>
    ''' <returns></returns>
    Public Shared Function GetBackgroupImage(backColor As Color, separateColor As Color, ancho As System.Windows.Forms.AnchorStyles) As Image
        ' Overloads differ by parameter types: (Color, Color, AnchorStyles), (Color,
        ' AnchorStyles), (AnchorStyles), (), (Color, Color) and (Color). A call with one Color
        ' binds to the single-Color overload, and a call with one AnchorStyles binds to the
        ' anchor-only one.
        Return Nothing
    End Function

    ''' <summary>
    ''' 获取背景图片
    ''' </summary>
    ''' <param name="backColor">背景颜色</param>
    ''' <param name="ancho">分隔线位置</param>
    ''' <returns></returns>
    Public Shared Function GetBackgroupImage(backColor As Color, ancho As System.Windows.Forms.AnchorStyles) As Image
        Return Nothing
    End Function
    ''' <summary>
    ''' Has no As clause, so its declared return type is Object rather than Image; the same holds
    ''' for the other overloads without one.
    ''' </summary>
    Public Shared Function GetBackgroupImage(ancho As System.Windows.Forms.AnchorStyles)
        Return Nothing
    End Function
    Public Shared Function GetFocusBackgroupImage(ancho As System.Windows.Forms.AnchorStyles)
        Return Nothing
    End Function

#End Region

    Public Shared Function GetBackgroupImage()
        Return Nothing
    End Function


#Region "获取背景图片"
    ''' <summary>
    ''' 获取背景图片
    ''' </summary>
    ''' <param name="backColor">背景颜色</param>
    ''' <param name="seperateColor">分隔线颜色</param>
    ''' <returns></returns>
    Public Shared Function GetBackgroupImage(backColor As Color, seperateColor As Color)
        Return Nothing
    End Function
    Public Shared Function GetBackgroupImage(seperateColor As Color)
        Return Nothing
    End Function

#End Region

#Region "获取焦点背景图片"
    Public Shared Function GetFocusBackgroupImage()
        Return Nothing
    End Function
    Public Shared Function GetFocusBackgroupImage(seperateColor As Color)
        Return Nothing
    End Function
#End Region

End Class
