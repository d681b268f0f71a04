''' <summary>
''' A pager made of four page link labels and previous/next buttons. It keeps a 1-based current page
''' and reports changes the user makes through OnPageChanged. Setting CurrentPage only stores the
''' index and calls RefreshPageLabels. The event is raised by GotoPage, btnPre and btnNext, each
''' right after they set the page, so setting CurrentPage from code does not raise it. The caller
''' must set TotalPageCount, because Next compares against it.
''' </summary>
Public Class ucPageControl
    Public Event OnPageChanged As Action(Of Integer)

    Private mPageLabelList As List(Of LinkLabel)

    Private mCurrentPageIndex As Integer

    Private mPageStart As Integer

    Private mPageEnd As Integer

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.mPageLabelList = New List(Of LinkLabel)
        ' This setter call also runs RefreshPageLabels, before any label handler is attached.
        Me.CurrentPage = 1
        AddHandler lblPagePos2.LinkClicked, AddressOf PageLabel_Click
        AddHandler lblPagePos3.LinkClicked, AddressOf PageLabel_Click
        AddHandler lblPagePos4.LinkClicked, AddressOf PageLabel_Click
        AddHandler lblPagePos1.LinkClicked, AddressOf PageLabel_Click
    End Sub

    Private Sub PageLabel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As LinkLabel = DirectCast(sender, LinkLabel)
        ' A label showing "..." stands for skipped pages and has no page to go to.
        If label.Text = "..." Then
            Return
        End If
        Me.GotoPage(label)
    End Sub

    Private Sub GotoPage(ByVal label As LinkLabel)
        ' The Tag holds the page number, e.g. Tag 3 gives page 3; a Tag that is not a
        ' whole number throws.
        Me.CurrentPage = Integer.Parse(label.Tag.ToString())
        Me.CurrentPageChanged()
    End Sub

    Public Property TotalPageCount As Integer

    Public Property CurrentPage As Integer
        Get
            Return Me.mCurrentPageIndex
        End Get
        Set(ByVal value As Integer)
            Me.mCurrentPageIndex = value
            Me.RefreshPageLabels()
        End Set
    End Property

    Private Sub CurrentPageChanged()
        RaiseEvent OnPageChanged(Me.mCurrentPageIndex)
    End Sub

    Private Sub btnPre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPre.Click
        ' Pages are 1-based, so Previous does nothing on page 1.
        If Me.mCurrentPageIndex > 1 Then
            Me.CurrentPage = Me.mCurrentPageIndex - 1
            Me.CurrentPageChanged()
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ' If TotalPageCount is left at 0, this test fails from page 1 and Next does nothing.
        If Me.mCurrentPageIndex < Me.TotalPageCount Then
            Me.CurrentPage = Me.mCurrentPageIndex + 1
            Me.CurrentPageChanged()
        End If
    End Sub
End Class
