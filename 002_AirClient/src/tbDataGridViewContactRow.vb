Imports System.Drawing.Drawing2D
Imports quameVik.Components
Imports quameVik.Android

''' <summary>
''' Row of the device and contact list. Every property below only stores its value, so setting
''' one does not repaint the row.
''' </summary>
Public Class tbDataGridViewContactRow : Inherits tbProcessRow
    

#Region "属性及事件"

    ''' <summary>
    ''' 文字渲染起始位置
    ''' </summary>
    ''' <returns></returns>
    Public Property mTextLeft() As Integer
        Get
            ' mTextLeft, tbRemarkLeft and mTitleLeft share one backing value. Setting any of
            ' them moves the text, the remark and the title start together.
            Return mTitleLeft
        End Get
        Set(ByVal Value As Integer)
            mTitleLeft = Value
        End Set
    End Property

    Public Event DeleteEvent As EventHandler
    Public Event OpenFile As EventHandler
    Public Event RefreshDevice As EventHandler
    Public Event AddDevice As EventHandler

#Region "属性"

    ''' <summary>
    ''' 进度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private mProgress As Integer = 0
    ''' <summary>
    ''' 进度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Progress() As Integer
        Get
            Return mProgress
        End Get
        Set(ByVal value As Integer)
            ' Stored as given. No 0 to 100 clamp is applied, so negative or oversized values
            ' reach whoever reads Progress.
            mProgress = value
        End Set
    End Property

    ''' <summary>
    ''' 标题字体
    ''' </summary>
    ''' <remarks></remarks>
    Private mGroupTextFont As Font

    ''' <summary>
    ''' 标题字体
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbGroupTextFont() As Font
        Get
            Return mGroupTextFont
        End Get
        Set(ByVal value As Font)
            mGroupTextFont = value
        End Set
    End Property

    ''' <summary>
    ''' 分组标题文字颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property tbGroupTextForeColor As Color

    ''' <summary>
    ''' 背景
    ''' </summary>
    ''' <remarks></remarks>
    Private mBackgroundImage As Image = My.Resources._1
    ''' <summary>
    ''' 背景
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbBackgroundImage() As Image
        Get
            Return mBackgroundImage
        End Get
        Set(ByVal value As Image)
            ' Nothing is accepted. The previous image is not disposed here, so whoever created
            ' it keeps responsibility for it.
            mBackgroundImage = value
        End Set
    End Property

    Private msplit As tbSplitStructure
    ''' <summary>
    ''' Group分割Line背景
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbSplit() As tbSplitStructure
        Get
            Return msplit
        End Get
        Set(ByVal value As tbSplitStructure)
            msplit = value
        End Set
    End Property
    ''' <summary>
    ''' 选中后的背景
    ''' </summary>
    ''' <remarks></remarks>
    Private mSelectBackgroundImage As Image = My.Resources._2
    ''' <summary>
    ''' 选中后的背景
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbSelectBackgroundImage() As Image
        Get
            Return mSelectBackgroundImage
        End Get
        Set(ByVal value As Image)
            mSelectBackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' 图标
    ''' </summary>
    ''' <remarks></remarks>
    Private mIcon As Image = My.Resources._2

    ''' <summary>
    ''' 图标
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbIcon() As Image
        Get
            ' Until set, the icon uses the same resource as the selected background.
            Return mIcon
        End Get
        Set(ByVal value As Image)
            mIcon = value
        End Set
    End Property

    ''' <summary>
    ''' 第一行文字
    ''' </summary>
    ''' <remarks></remarks>
    Private mText As String
    ''' <summary>
    ''' 第一行内容
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbText() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property
    ''' <summary>
    ''' 第一行文字颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property tbTextForeColor As Color
    ''' <summary>
    ''' 正在删除
    ''' </summary>
    ''' <remarks></remarks>
    Private mDeleteing As Boolean
    ''' <summary>
    ''' 正在删除
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbDeleteing() As Boolean
        Get
            Return mDeleteing
        End Get
        Set(ByVal value As Boolean)
            mDeleteing = value
        End Set
    End Property
    ''' <summary>
    ''' 能否删除
    ''' </summary>
    ''' <remarks></remarks>
    Private mCanDelete As Object
    ''' <summary>
    ''' 能否删除
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbCanDelete() As Object
        Get
            ' Typed as Object, so any value is accepted and it stays Nothing until set.
            ' Readers must convert it and handle Nothing.
            Return mCanDelete
        End Get
        Set(ByVal value As Object)
            mCanDelete = value
        End Set
    End Property
    ''' <summary>
    ''' 用户状态
    ''' </summary>
    ''' <remarks></remarks>
    Private mStatus As Object
    ''' <summary>
    ''' 用户状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbStatus() As Object
        Get
            ' Object like tbCanDelete: no type or range is enforced here, and it is Nothing
            ' until a caller assigns it.
            Return mStatus
        End Get
        Set(ByVal value As Object)
            mStatus = value
        End Set
    End Property
    ''' <summary>
    ''' 显示在title后的文字
    ''' </summary>
    ''' <remarks></remarks>
    Private mRemark As String
    ''' <summary>
    ''' 显示在第二行文字
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbRemark() As String
        Get
            Return mRemark
        End Get
        Set(ByVal value As String)
            mRemark = value
        End Set
    End Property
    ''' <summary>
    ''' 文字渲染起始位置
    ''' </summary>
    ''' <returns></returns>
    Public Property tbRemarkLeft() As Integer
        Get
            ' Reads and writes mTitleLeft, so the remark always starts at the same x as the
            ' title. A separate remark offset would need its own field.
            Return mTitleLeft
        End Get
        Set(ByVal Value As Integer)
            mTitleLeft = Value
        End Set
    End Property

    ''' <summary>
    ''' 文字渲染起始位置
    ''' </summary>
    ''' <returns></returns>
    Public Property mTitleLeft() As Integer

    ''' <summary>
    ''' 文字渲染起始位置
    ''' </summary>
    ''' <returns></returns>
    Public Property mTitleTop() As Integer


    ''' <summary>
    ''' Nothing until assigned. Code that measures or draws with it needs a font set first.
    ''' </summary>
    Public Property mTitleFont As Font

    ''' <summary>
    ''' 标题文字
    ''' </summary>
    ''' <value>The tb title.</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property tbTitle() As String

    ''' <summary>
    ''' 未读消息条数
    ''' </summary>
    ''' <remarks></remarks>
    Private mBadgeNumber As Integer
    ''' <summary>
    ''' 未读消息条数
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbBadgeNumber() As Integer
        Get
            Return mBadgeNumber
        End Get
        Set(ByVal value As Integer)
            ' Any integer is kept, including 0 and negatives. Deciding whether a badge is
            ' drawn is left to the reader.
            mBadgeNumber = value
        End Set
    End Property
    ''' <summary>
    ''' 显示状态点
    ''' </summary>
    ''' <remarks></remarks>
    Private mDrawDeviceStatus As Boolean = True
    ''' <summary>
    ''' 显示状态点
    ''' </summary>
    ''' <remarks></remarks>
    Public Property tbDrawDeviceStatus() As Boolean
        Get
            ' Defaults to True, so the status dot is on unless a caller turns it off.
            Return mDrawDeviceStatus
        End Get
        Set(ByVal value As Boolean)
            mDrawDeviceStatus = value
        End Set
    End Property

    ''' <summary>
    ''' 类型
    ''' </summary>
    ''' <remarks></remarks>
    Private mRowType As ContactRowType
    ''' <summary>
    ''' 类型
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RowType As ContactRowType
        Get
            Return mRowType
        End Get
        Set(ByVal value As ContactRowType)
            mRowType = value
        End Set
    End Property

    ''' <summary>
    ''' These auto-properties start at their type defaults: enum value 0, Integer 0, Boolean
    ''' False.
    ''' </summary>
    Public Property tbDeviceStatues As AirDeviceStatus
    Public Property tbDeviceOnlineStatues As AirDeviceOnlineStatus
    Public Property tbNetworkType As Integer
    Public Property tbUseWifi As Boolean
    Public Property tbIsInFloating As Boolean
    Public Property tbDeviceType As AirDeviceType
    Public Property tbDeviceFrom As AirTransferFrom
    Private mIsAirMirrorConnected As Boolean
    ''' <summary>
    ''' Independent of IsAirMirrorDisconnected. Nothing keeps the two opposite, so both can be
    ''' True or both False.
    ''' </summary>
    Public Property IsAirMirrorConnected As Boolean
        Get
            Return mIsAirMirrorConnected
        End Get
        Set(ByVal value As Boolean)
            mIsAirMirrorConnected = value
        End Set
    End Property
    ''' <summary>
    ''' 是否为真·正式Pro模式
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsSafeModeEnable As Boolean
    ''' <summary>
    ''' 是否已经断开Device端的MirrorCast
    ''' </summary>
    Public Property IsAirMirrorDisconnected As Boolean
    ''' <summary>
    ''' 是否需要重新Pro认证
    ''' </summary>
    Public Property IsNeedAuth As Boolean


    ''' <summary>
    ''' 用户设定的设置名,例如给某设备起的名字.
    ''' </summary>
    Public Property DeviceRemark As String
#End Region

#End Region

#Region "渲染"

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, rowBounds As Rectangle, rowIndex As Integer, rowState As DataGridViewElementStates, isFirstDisplayedRow As Boolean, isLastVisibleRow As Boolean)
        ' The base row draws first. Extra painting belongs after this call so it
        ' lands on top of the base output.
        MyBase.Paint(graphics, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow)
        Dim fnt As Font = If(Me.mTitleFont, Me.DataGridView.Font)
        Dim clrText As Color = If(rowState.HasFlag(DataGridViewElementStates.Selected), Me.DataGridView.DefaultCellStyle.SelectionForeColor, Me.DataGridView.DefaultCellStyle.ForeColor)
        Dim intLeft As Integer = rowBounds.Left + Math.Max(Me.mTitleLeft, 12)
        If String.IsNullOrEmpty(Me.tbTitle) Then
            Using fntGroup As New Font(If(Me.tbGroupTextFont, fnt), FontStyle.Bold)
                TextRenderer.DrawText(graphics, Me.tbText, fntGroup, New Point(intLeft, rowBounds.Top + (rowBounds.Height - fntGroup.Height) \ 2), If(Me.tbGroupTextForeColor.IsEmpty, clrText, Me.tbGroupTextForeColor))
            End Using
            Return
        End If
        TextRenderer.DrawText(graphics, Me.tbTitle, fnt, New Point(intLeft, rowBounds.Top + 6), If(Me.tbTextForeColor.IsEmpty, clrText, Me.tbTextForeColor))
        TextRenderer.DrawText(graphics, Me.tbRemark, fnt, New Point(intLeft, rowBounds.Top + 8 + fnt.Height), Color.Gray)
        If Me.tbDrawDeviceStatus Then
            Dim clrStatus As Color = If(Me.tbDeviceOnlineStatues = AirDeviceOnlineStatus.Online, Color.LimeGreen, Color.Silver)
            Using brush As New SolidBrush(clrStatus)
                graphics.FillEllipse(brush, rowBounds.Right - 24, rowBounds.Top + (rowBounds.Height - 10) \ 2, 10, 10)
            End Using
        End If

    End Sub

#Region "分组标题栏"




#End Region

#End Region

#Region "消息"

    ''' <summary>
    ''' 鼠标离开Row时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_MouseLeave(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' 鼠标移动到headerRow时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_MouseMove(sender As Object, e As MouseEventArgs)


    End Sub

    ''' <summary>
    ''' 按下headerRow时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_MouseDown(sender As Object, e As MouseEventArgs)


    End Sub

    ''' <summary>
    ''' 抬起时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_MouseUp(sender As Object, e As MouseEventArgs)


    End Sub


    Private Sub OnCellButtonClick(sender As Object, e As CellButtonEventArgs)

    End Sub

    Private Sub StartDeviceConnect()

    End Sub

    Private Function GetConnectStartText() As String
        ' A fixed English string; nothing from the row's state goes into it.
        Return "Device Connect Start"
    End Function

    Private Sub OnOpenDeviceClick(sender As Object, e As EventArgs)

        ' Goes through AppContext instead of the grid, so AppContext.Mainform must exist
        ' before any click arrives. The sender and args are not read.
        AppContext.Mainform.OpenNewDevice()

    End Sub

#End Region

    ''' <summary>
    ''' 移入header时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_MouseEnter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' 移入header时调用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub DataGridView_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' 刷新 SMS 行
    ''' </summary>
    Public Sub RefreshSMSRow()

    End Sub

    Private Function GetStatusImage() As Image

        ' Returns the same resource for every row; no status or online state is read here.
        Return My.Resources.nullImge
    End Function

    Private Sub RefreshStatus()

    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs)

    End Sub

    Private Sub UpdateRow()

    End Sub

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' 标题
    ''' </summary>
    ''' <param name="isGroup"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal isGroup As Boolean, ByVal groupText As String)
        ' RowType is set to DeviceRS on every call of this overload, whatever isGroup holds. Both
        ' assignments run before InitializeComponent.
        RowType = ContactRowType.DeviceRS
        ' The group caption is stored in tbText, not tbTitle. Anything that reads group
        ' headers must look there.
        tbText = groupText
        InitializeComponent()
    End Sub
End Class
