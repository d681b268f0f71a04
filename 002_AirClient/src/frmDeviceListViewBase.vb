''' <summary>
''' Base of the device list windows: a tool bar (back, refresh, view, search) over an
''' ObjectListView of the user's devices. Derived forms fill the list in IntiData and the On...
''' hooks; clicking a column header goes to lvw_BeforeSorting.
''' </summary>
Public Class frmDeviceListViewBase
    Inherits frmPngBase

    ''' <summary>
    ''' OnFlush maps LargeIconView to View.LargeIcon and DetailsView to View.Details.
    ''' </summary>
    Public Enum ListViewType
        LargeIconView
        DetailsView
    End Enum

    Protected mUser As AirUser
    Protected lvw As ObjectListView
    Protected pnlTool As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .AutoSize = True}
    Protected btnBack As New Button() With {.Text = "<", .AutoSize = True}
    Protected btnRefresh As New Button() With {.Text = "Refresh", .AutoSize = True}
    Protected btnViewList As New Button() With {.Text = "List", .AutoSize = True}
    Protected txtSearch As New TextBox() With {.Width = 160}
    Protected btnSearch As New Button() With {.Text = "Search", .AutoSize = True}
    Protected imlSmall As New ImageList() With {.ImageSize = New Size(16, 16)}
    Protected imlLarge As New ImageList() With {.ImageSize = New Size(48, 48)}

    ''' <summary>
    ''' Starts in large icons; OnClickViewList switches between the two values.
    ''' </summary>
    Public Property ViewType As ListViewType = ListViewType.LargeIconView
    Public Property SortKey As Integer = -1

    ''' <summary>
    ''' Each tool bar button calls an overridable hook through a lambda, so derived forms change a
    ''' button's behaviour by overriding On... rather than by adding click handlers.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.Sizable
        Me.Size = New Size(700, 500)
        Me.pnlTool.Controls.AddRange(New Control() {Me.btnBack, Me.btnRefresh, Me.btnViewList, Me.txtSearch, Me.btnSearch})
        AddHandler Me.btnBack.Click, Sub(s, e) Me.OnBack()
        AddHandler Me.btnRefresh.Click, Sub(s, e) Me.OnRefresh()
        AddHandler Me.btnViewList.Click, Sub(s, e) Me.OnClickViewList()
        AddHandler Me.btnSearch.Click, Sub(s, e) Me.OnSearch()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so the tool bar is built and wired before the
    ''' user is stored.
    ''' </summary>
    Public Sub New(ByVal user As AirUser)
        Me.New()
        Me.mUser = user
    End Sub

    ''' <summary>
    ''' Nothing when the form was built without a user.
    ''' </summary>
    Protected ReadOnly Property UserID As String
        Get
            Return If(Me.mUser Is Nothing, Nothing, Me.mUser.UserID)
        End Get
    End Property

    ''' <summary>
    ''' lvw does not exist until this runs, which is why OnFlush and OnSearch return early while it
    ''' is Nothing. IntiData comes last so an override can rely on the columns and the sort handler
    ''' already being in place.
    ''' </summary>
    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        ' A new ObjectListView is passed in, so the base CreateListView never takes its Nothing
        ' branch here; an override may return a different list.
        Me.lvw = Me.CreateListView(Me.imlSmall, Me.imlLarge, New ObjectListView())
        Me.lvw.Dock = DockStyle.Fill
        ' The second argument of each OLVColumn is the aspect name that ObjectListView reads from
        ' each row's model object, for example DeviceName for the Name column.
        Me.lvw.Columns.AddRange(New ColumnHeader() {New OLVColumn(Me.GetString("Name"), "DeviceName") With {.Width = 200}, New OLVColumn(Me.GetString("Platform"), "PlatformType") With {.Width = 100}, New OLVColumn(Me.GetString("Online"), "Online") With {.Width = 80}})
        AddHandler Me.lvw.BeforeSorting, AddressOf Me.lvw_BeforeSorting
        Me.Controls.Add(Me.lvw)
        ' The tool bar is added after the list, so it docks to the top first and the list's Fill
        ' takes the rest.
        Me.Controls.Add(Me.pnlTool)
        Me.IntiData()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.btnRefresh.Text = Me.GetString("Refresh")
        Me.btnViewList.Text = Me.GetString("List")
        Me.btnSearch.Text = Me.GetString("Search")
    End Sub

    ''' <summary>Starts from an empty list shown in the current view.</summary>
    Protected Overridable Sub IntiData()
        Me.lvw.Items.Clear()
        Me.OnFlush()
    End Sub

    Protected Overridable Function CreateListView(ByVal imlSmall As ImageList, ByVal imlLarge As ImageList, Optional ByVal lvw As ObjectListView = Nothing, Optional ByVal allowDrag As Boolean = True) As ObjectListView
        If lvw Is Nothing Then lvw = New ObjectListView()
        lvw.SmallImageList = imlSmall
        lvw.LargeImageList = imlLarge
        lvw.AllowDrop = allowDrag
        lvw.FullRowSelect = True
        Return lvw
    End Function

    ''' <summary>
    ''' Empty here; a column header click only sorts in the way a derived form gives it.
    ''' </summary>
    Protected Overridable Sub lvw_BeforeSorting(ByVal sender As Object, ByVal e As BeforeSortingEventArgs)
    End Sub

    Protected Overridable Sub OnItemAdded()
    End Sub

    Protected Overridable Sub OnRefresh()
        Me.OnFlush()
    End Sub

    Protected Overridable Sub OnBack()
        Me.Close()
    End Sub

    Protected Overridable Sub OnClickViewList()
        ' DetailsView becomes LargeIconView, and any other value becomes DetailsView; OnFlush then
        ' applies the new view.
        Me.ViewType = If(Me.ViewType = ListViewType.DetailsView, ListViewType.LargeIconView, ListViewType.DetailsView)
        Me.OnFlush()
    End Sub

    ''' <summary>Shows the list in the current view type.</summary>
    Protected Overridable Sub OnFlush()
        If Me.lvw Is Nothing Then Return
        Me.lvw.View = If(Me.ViewType = ListViewType.DetailsView, View.Details, View.LargeIcon)
        Me.lvw.Refresh()
    End Sub

    ''' <summary>Selects the items whose text holds the search text.</summary>
    Protected Overridable Sub OnSearch()
        If Me.lvw Is Nothing Then Return
        ' Trimmed text that is left empty fails the Length test for every item, so an empty search
        ' clears the selection. The match is case-insensitive: "pc" selects an item titled "Office
        ' PC".
        Dim strText As String = Me.txtSearch.Text.Trim()
        For Each item As ListViewItem In Me.lvw.Items
            item.Selected = strText.Length > 0 AndAlso item.Text.IndexOf(strText, StringComparison.OrdinalIgnoreCase) >= 0
        Next
    End Sub

    ''' <summary>
    ''' SetInterface uses this to replace the English texts set in the field initializers.
    ''' </summary>
    Protected Function GetString(ByVal key As String) As String
        Return LanguageInterface.Instance.GetString(key)
    End Function

End Class
