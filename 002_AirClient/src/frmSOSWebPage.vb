' A form that hosts an embedded browser control. It opens at the URL passed to the constructor and
' offers back, forward and refresh buttons. The constructor only stores the address, and
' InitControls creates the browser inside pnlContainer and loads it. Refresh reloads whatever page
' the browser currently shows, not the opening address.
Imports System.Threading
Imports quameVik.Components
Imports quameVik.CoreCefSharp
Imports quameVik.CoreFoundation

Public Class frmSOSWebPage
    Inherits tbBaseGuiForm

    ''' <summary>
    ''' The control is created in InitControls rather than by the designer, and WithEvents lets
    ''' handlers bind to it.
    ''' </summary>
    Private WithEvents wbFeedback As BrowserTabUserControl

    Private _App As IApplication
    Private CurrentLanguage As LanguageInterface
    Private WebViewHasFinished As Boolean
    Private IsNavigating As Boolean
    Private CurrentUrl As String
    Private NeedHide As Boolean
    ''' <summary>
    ''' Shared fields hold a single value across every instance of this form.
    ''' </summary>
    Public Shared StartTime As Long = 0
    Public Shared HasPostStat As Boolean = False
    Public ShareCode As String


    Public Sub New(strUrl As String)
        MyBase.New()
        Me.InitializeComponent() '初始化控件
        ' CurrentUrl keeps the opening address; navigation inside the browser does not change it.
        CurrentUrl = strUrl '记录窗体打开时的URl地址  
    End Sub
    Protected Overrides Sub InitControls()
        ' The initial size comes from the panel, and DockStyle.Fill then keeps the browser matched
        ' to the panel as it resizes.
        wbFeedback = New BrowserTabUserControl(pnlContainer.Width, pnlContainer.Height) With {.Dock = DockStyle.Fill}
        pnlContainer.Controls.Add(wbFeedback)
        ' Navigation starts only after the control has been added to the panel.
        NavigateToCurrentUrl()
    End Sub

    Private Sub NavigateToCurrentUrl()
        ' This always loads CurrentUrl, which is the address given to the constructor.
        wbFeedback.LoadUrl(CurrentUrl)
    End Sub

    ''' <summary>
    ''' 处理网页加载进度
    ''' </summary>
    Private Sub HandleWebProgressChanged(ByVal sender As Object, ByVal e As Double)
    End Sub
    ''' <summary>
    ''' 处理网页标题改变事件
    ''' </summary>
    Private Sub HandleWebTitleChanged(ByVal sender As Object, ByVal e As String)
    End Sub

    ''' <summary>
    ''' 处理网页内容加载完毕事件
    ''' </summary>
    Private Sub HandleWebNavigated(ByVal sender As Object, ByVal e As WebNavigatedEventArgs)
    End Sub

    ''' <summary>
    ''' 处理网页内容开始加载事件
    ''' </summary>
    Private Sub HandleWebNavigating(ByVal sender As Object, ByVal e As WebNavigatingEventArgs)
    End Sub
    ''' <summary>
    ''' 网页加载状态
    ''' </summary>
    Private Sub HandleWebLoadingStateChanged(ByVal sender As Object, ByVal e As LoadingStateChangedEventArgs)
    End Sub

    Private Sub RunInThread(ByVal threadStart As ParameterizedThreadStart, ByVal state As Object)
    End Sub

    Private Sub PostStatistics(ByVal state As Object)
    End Sub

    Private Sub HandleWebLoadError(ByVal sender As Object, ByVal e As LoadErrorEventArgs)
    End Sub

    Public Sub GoToSNSWebPage()
    End Sub

    ''' <summary>
    ''' 查看SOS状态
    ''' </summary>
    Private Sub SOSStatus()

    End Sub

    Private Sub ShowLinkInfo()
    End Sub

    Private Sub lbOpenWebPage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub tbBaseGuiForm_Load(sender As Object, e As EventArgs)
    End Sub
    Private Sub AllwaysShowPromptMessage()

    End Sub

    Private Sub SendFeedback(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnForward_Click(sender As Object, e As EventArgs) Handles btnForward.Click
        ' Forward and Back move through the browser's own history.
        wbFeedback.Forward()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        wbFeedback.Back()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' This reloads Browser.Address, the page currently displayed. For example, after the user
        ' follows a link, refresh reloads that link's page rather than CurrentUrl.
        wbFeedback.LoadUrl(wbFeedback.Browser.Address)
    End Sub

    Private Sub frmSOSWebPage_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    End Sub

End Class
