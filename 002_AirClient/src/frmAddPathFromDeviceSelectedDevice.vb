' A dialog that lists the signed-in user's devices in an ObjectListView, filters the rows by a
' search box, and raises OnOK or OnCancel for its host when a button is pressed. InitControls runs
' InitDeviceList, which builds the list inside pnlTaskHost, wires the search box and then loads
' the devices. LoadDevices fetches them from AppContext.Mainform.User, hides the loading indicator
' and shows pnlEmpty when there are no rows. SetInterface styles the form and wires the buttons.
' The host reads the chosen device through SelectedDevice.
Imports BrightIdeasSoftware
Imports quameVik.Android
Imports quameVik.CoreFoundation
Public Class frmAddPathFromDeviceSelectedDevice
    Inherits frmAirBase
    Implements IAddPushDeletePathFrm

    ''' <summary>
    ''' Raised by btnOK_Click with the form itself as sender; the handler is attached in
    ''' SetInterface.
    ''' </summary>
    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler

    ''' <summary>
    ''' Always returns Nothing, so callers going through IAddPushDeletePathFrm get no path list from
    ''' this form.
    ''' </summary>
    Public ReadOnly Property Paths As List(Of quameVik.Android.AirFileArgs) Implements IAddPushDeletePathFrm.Paths
        Get
            Return Nothing
        End Get
    End Property

    Private mFilePush As IAirFilePush
    Protected ITEM_WIDTH As Integer
    Protected ITEM_HEIGHT As Integer
    Protected OUTER_ITEM_WIDTH As Integer
    Protected OUTER_ITEM_HEIGHT As Integer
    Protected PRIMARY_SORT_GETTER_NAME As String
    Protected SECONDARY_SORT_GETTER_NANE As String
    Protected THIRD_SORT_GETTER_NAME As String
    Protected LAST_TRANSFER_TIME As String
    Protected FILTER_COLUMN_INDEX As Integer
    Protected SECONDARY_FILTER_COLUMN_INDEX As Integer
    Protected mItemRenderer As DeviceRendererBase
    Protected mItemPadding As Rectangle
    Protected mSendMessageRect As Rectangle
    Protected mDeleteRect As Rectangle
    Protected mCurrentHoverItem As OLVListItem
    Protected mItemButtonMouseStates As quameVik.Components.MouseStates
    Protected mSendButtonMargin As Integer
    Protected mDeleteImage As Image
    Protected mSendButtonMouseStates As quameVik.Components.MouseStates
    Protected mDevices As Dictionary(Of String, String)
    Private mIsLoaded As Boolean
    Protected mNotSelectedPen As Pen
    Protected mSelectedPen As Pen
    ''' <summary>
    ''' Read by the filter lambda each time a row is tested, so it must hold the current search text
    ''' before the filter is applied.
    ''' </summary>
    Private mSearchText As String

    ''' <summary>
    ''' The base initialisation runs first; InitDeviceList goes last because it sizes the list from
    ''' pnlTaskHost and loads data at once.
    ''' </summary>
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        Me.btnOK.Text = ResStrings.AirPushFiles
        Me.btnCancel.Text = ResStrings.AirCancel
        lblAddFileTitle.Text = ResStrings.AirPushFiles


        UcPushFileStep1.Dock = DockStyle.Fill

        ' The label stays hidden, but SetInterface still uses its Location to align lblTitle.
        lblAddFileTitle.Visible = False
        Me.InitDeviceList()

    End Sub

    Private Sub InitDeviceList()
        Me.lvw = Me.CreateListView(Nothing, Nothing)
        ' ObjectListView reads the "DeviceName" and "Comment" aspects by name from each AirDevice,
        ' so renaming those members leaves the cells blank. COL_NAME is also what lvw_AfterSorting
        ' compares against.
        Me.lvw.Columns.Add(New OLVColumn(Me.Language.GetString("Name"), "DeviceName") With {.Name = COL_NAME, .Width = 170})
        Me.lvw.Columns.Add(New OLVColumn(Me.Language.GetString("Remark"), "Comment") With {.Width = 160})
        Me.lvw.MultiSelect = False
        Me.lvw.HideSelection = False
        ' Leaves a 60-pixel band at the top of the panel; for a 354×300 panel the list gets (0,
        ' 60, 354, 240). The anchors keep it that size relative to the panel after a resize.
        Me.lvw.Bounds = New Rectangle(0, 60, Me.pnlTaskHost.Width, Me.pnlTaskHost.Height - 60)
        Me.lvw.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.pnlTaskHost.Controls.Add(Me.lvw)
        Me.lvw.BringToFront()
        ' Search is wired after the columns exist, because the filter walks lvw.Columns.
        AddHandler Me.txtSearch.TextChanged, AddressOf Me.txtSearch_TextChanged
        Me.LoadDevices()
    End Sub

    ''' <summary>
    ''' The empty-page check must follow SetObjects, since it reads lvw.Objects.
    ''' </summary>
    Private Sub LoadDevices(Optional ByVal blnRefresh As Boolean = False)
        Me.lvw.SetObjects(Me.GetDevices())
        Me.HideLoading()
        Me.UpdateDeviceView()
    End Sub

    ''' <summary>
    ''' The empty page covers the list while the account has no device.
    ''' </summary>
    Private Sub UpdateDeviceView()
        Me.pnlEmpty.Visible = Not Me.lvw.Objects.Cast(Of Object)().Any()
    End Sub

    Private Function GetDevices() As List(Of AirDevice)
        ' With no main form or no user, an empty list is returned, so the list has no rows and
        ' pnlEmpty is shown.
        If AppContext.Mainform Is Nothing OrElse AppContext.Mainform.User Is Nothing Then Return New List(Of AirDevice)
        Return AppContext.Mainform.User.Devices
    End Function

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.FormBarControls = New Control() {lblTitle}
        ' Moves lblTitle to the hidden label's X position and keeps its own Y.
        lblTitle.Location = New Point(lblAddFileTitle.Location.X, lblTitle.Location.Y)


        lblTitle.ForeColor = clrFormTitle2

        btnOK.ForeColor = clrButton2
        btnCancel.ForeColor = clrFormTitle2
        btnOK.BackgroundImage = imgMainButton
        btnCancel.BackgroundImage = imgSecondButton

        pnlTaskHost.BackColor = Color.Transparent
        Me.ClientSize = New System.Drawing.Size(354, 395)
        ' Each call to SetInterface adds another handler, so one click raises the event once per
        ' call made.
        AddHandler btnOK.Click, AddressOf btnOK_Click
        AddHandler btnCancel.Click, AddressOf btnCancel_Click


    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs)
        RaiseEvent OnOK(Me, e)
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs)

        RaiseEvent OnCancel(Me, e)
    End Sub

    ''' <summary>
    ''' MultiSelect is off, so at most one item is selected. The result is that item's Tag converted
    ''' to AirDevice, or Nothing when nothing is selected.
    ''' </summary>
    Public ReadOnly Property SelectedDevice() As AirDevice
        Get
            Dim selectedItems = lvw.SelectedItems
            If selectedItems Is Nothing OrElse selectedItems.Count = 0 Then
                Return Nothing
            End If

            Return selectedItems(0).Tag
        End Get
    End Property


    ''' <summary>
    ''' Reuses the list passed in, or creates one when none is given. It sets details view,
    ''' non-clickable headers and grid lines, then attaches the mouse and selection handlers.
    ''' </summary>
    Protected Overridable Function CreateListView(ByVal imlSmall As ImageList, ByVal imlLarge As ImageList, Optional ByVal lvw As BrightIdeasSoftware.ObjectListView = Nothing, Optional ByVal allowDrag As Boolean = True) As BrightIdeasSoftware.ObjectListView
        If lvw Is Nothing Then
            lvw = New ObjectListView()
        End If

        lvw.Name = "lvw"

        lvw.BorderStyle = Windows.Forms.BorderStyle.None
        lvw.View = View.Details
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvw.GridLines = True

        AddHandler lvw.MouseDoubleClick, AddressOf lvw_DoubleClick
        AddHandler lvw.MouseMove, AddressOf lvw_MouseMove
        AddHandler lvw.MouseClick, AddressOf lvw_MouseClick
        AddHandler lvw.SelectedIndexChanged, AddressOf lvw_SelectedIndexChanged
        Return lvw
    End Function

    Private Sub lvwDevice_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub lvw_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Protected Function GetToolTip(ByVal col As BrightIdeasSoftware.OLVColumn, ByVal obj As Object) As String
        Return Nothing
    End Function


    Private Sub lvwDevice_MouseClick(ByVal sender As ListView, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lvw As ListView = sender
        Dim item As ListViewItem = lvw.GetItemAt(e.X, e.Y)
        If item Is Nothing Then Return

    End Sub


    Private Sub mFilePush_OnCopy(sender As Object, e As ImageEventArgs)
        ' Keeps only the part after the last backslash. For example, "a\b\c.jpg" gives idx 3 and
        ' becomes "c.jpg". A name such as "\x", with idx 0, is left unchanged.
        Dim idx = e.File.Name.LastIndexOf("\")
        If idx > 0 Then
            ' Writes back into e.File, so anything that reads the same args afterwards sees the
            ' shortened name.
            e.File.Name = e.File.Name.Substring(idx + 1)
        End If
        Console.WriteLine(e.File.Name)
    End Sub


    Public Sub lvw_BeforeLabelEdit(sender As Object, e As System.Windows.Forms.LabelEditEventArgs)


    End Sub

    Protected Overridable Sub lvw_BeforeSorting(ByVal sender As Object, ByVal e As BrightIdeasSoftware.BeforeSortingEventArgs)

    End Sub

    Private Sub lvw_AfterSorting(ByVal lvw As quameVik.Components.tbListView, columnToSort As String)
        ' Columns are rebuilt only when the sort was on the name column.
        If columnToSort = COL_NAME Then lvw.RebuildColumns()

    End Sub

    Protected Sub lvw_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs)

    End Sub

    Protected Sub lvw_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Protected Sub lvw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Protected Sub lvw_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Protected Sub OnClickItem(ByVal mouseLocation As Point)
        Dim item As OLVListItem = Me.lvw.GetItemAt(mouseLocation.X, mouseLocation.Y)
    End Sub

    Protected Sub lvw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lvw As ObjectListView = Me.lvw
        ' Returns early when the selection was cleared, because SelectedIndices(0) would fail on
        ' an empty collection.
        If lvw.SelectedIndices.Count = 0 Then Return
        Dim rectItemBound = lvw.GetItemRect(lvw.SelectedIndices(0), ItemBoundsPortion.Entire)
    End Sub

    Protected Overridable Sub lvw_CellEditStarting(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs)

    End Sub

    Protected Overridable Sub lvw_CellEditFinished(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs)

    End Sub

    Protected Overridable Sub lvw_CellEditValidating(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs)

    End Sub

    Public Sub AddListViewItem(ByVal lvw As ListView, ByVal lstItem As List(Of ListViewItem))
        ' BeginUpdate and EndUpdate stop the list from redrawing after each Add; Invalidate then
        ' forces one repaint. An empty lstItem still passes through this pair harmlessly.
        lvw.BeginUpdate()

        For Each item As ListViewItem In lstItem
            lvw.Items.Add(item)
        Next

        lvw.EndUpdate()
        lvw.Invalidate()
    End Sub

    Private Sub SetListViewSize(ByVal lvw As ListView)
    End Sub

    Protected Function CreatePhotoLibListViewItem(strLibName As String, isLarge As Boolean, Optional blnShowPath As Boolean = False, Optional blnFavorite As Boolean = False, Optional strSrcPathOnPhone As String = "") As ListViewItem
        Return Nothing
    End Function

    Private Sub lvw_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs)

    End Sub

    Protected Overridable Sub DrawListviewItem(ByVal sender As Object, ByVal e As DrawListViewItemEventArgs)
    End Sub

    Public Function CreateListViewItem(ByVal dev As AirDevice) As OLVListItem
        Return Nothing
    End Function

    Public Sub AddDevice(ByVal dev As AirDevice)
    End Sub

    Protected Overridable Sub OnItemAdded()
    End Sub

    Private Sub CreateItemControl(lvw As ObjectListView, item As OLVListItem, dev As AirDevice)
    End Sub

    Protected Function GetButtonExtent(rectItemBound As Rectangle, intMargin As Integer) As Rectangle
    End Function

    Protected Function GetAvatarExtent(rectItemBound As Rectangle, intMargin As Integer) As Rectangle
    End Function

    Protected Overridable Sub OnRefresh()
    End Sub

    ''' <summary>
    ''' The picture and tmrLoad are switched together; HideLoading stops the timer before hiding the
    ''' picture.
    ''' </summary>
    Protected Sub ShowLoading()
        picLoading.Visible = True
        tmrLoad.Start()
    End Sub
    Protected Sub HideLoading()
        tmrLoad.Stop()
        picLoading.Visible = False

    End Sub

    Protected Overridable Sub OnSearch()
        ' Nothing or an empty text goes to ClearOLVFilters instead of building a filter. An empty
        ' pattern would match every row anyway, since IndexOf returns 0 for an empty string.
        If String.IsNullOrEmpty(txtSearch.Text) Then
            ClearOLVFilters(lvw)
            Return
        End If
        FindOLVText(lvw, txtSearch.Text)
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        OnSearch()
    End Sub

    ''' <summary>
    ''' Shows only the rows with a cell that contains the text, in any case.
    ''' </summary>
    Private Sub FindOLVText(ByVal lvw As ObjectListView, ByVal strText As String)
        ' The lambda below reads mSearchText rather than strText, so the field must be set first.
        Me.SetSearchText(strText)
        ' Tests every OLVColumn's displayed string for the text under the current culture,
        ' ignoring case. For example, "dev" keeps a row named "My Dev". The lambda reads
        ' lvw.Columns each time it runs, so columns added later are searched as well.
        lvw.ModelFilter = New ModelFilter(Function(o) lvw.Columns.OfType(Of OLVColumn)().Any(Function(col) col.GetStringValue(o).IndexOf(Me.mSearchText, StringComparison.CurrentCultureIgnoreCase) >= 0))
    End Sub

    Private Sub FindOLVText(ByVal lvw As ObjectListView, ByVal strText As String, ByVal g As Integer)
    End Sub

    Private Sub SetSearchText(ByVal strText As String)
        Me.mSearchText = strText
    End Sub

    Private Function MatchContact(ByVal contact As Contact, ByVal strText As String) As Boolean
        ' Returns True for every contact and text.
        Return True
    End Function

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnTitleRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Class DeviceComparer

        ''' <summary>
        ''' Returns 0 for every pair, so all devices compare as equal.
        ''' </summary>
        Public Function Compare(ByVal x As AirDevice, ByVal y As AirDevice) As Integer
            Return 0
        End Function

    End Class

End Class
