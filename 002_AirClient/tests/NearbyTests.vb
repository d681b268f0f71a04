''' <summary>
''' The nearby-device list over the DeviceHost's nearby/ files, its bottom guide and the tip.
''' </summary>
<Collection("DeviceHost")>
Public Class NearbyTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temp folder, made unique by a GUID in "N" format (32 hex digits,
    ''' no dashes), so no test sees another's nearby files; Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "nearby" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mUser As AirUser

    Public Sub New()
        ' DeviceHost.Host is shared, so the folder is set per test. The "DeviceHost" collection
        ' keeps xUnit from running this class in parallel with other classes that set the same
        ' folder.
        DeviceHost.Host.DataFolder = Me.mStrFolder
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "nearby"))
        Me.mUser = New AirUser()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.mUser.NearbyDevices.Tick = TickTime.None
        ' ToList takes a snapshot first, because disposing a form removes it from
        ' Application.OpenForms, and changing that collection during the loop would break the
        ' enumeration.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f Is frmNearbyDeviceListview OrElse TypeOf f Is frmNearbyNoDeviceGuide OrElse TypeOf f Is frmNearbyTip).ToList()
            frm.Dispose()
        Next
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    ''' <summary>
    ''' One file per device, named by its id, holding LF-separated lines. For example,
    ''' AddNearby("b", "Apple", "iOS") writes "name=Apple", "platform=iOS" and "online=true"; the
    ''' platform defaults to Android.
    ''' </summary>
    Private Sub AddNearby(ByVal strId As String, ByVal strName As String, Optional ByVal strPlatform As String = "Android")
        File.WriteAllText(Path.Combine(Me.mStrFolder, "nearby", strId), "name=" & strName & vbLf & "platform=" & strPlatform & vbLf & "online=true")
    End Sub

    ''' <summary>
    ''' The lookup is made on frmDeviceListViewBase, so only private instance fields declared on
    ''' that type are found. A name not declared there makes GetField return Nothing, and the
    ''' GetValue call then throws.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal obj As Object, ByVal strName As String) As T
        Return CType(GetType(frmDeviceListViewBase).GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj), T)
    End Function

    ''' <summary>
    ''' Sorting the texts makes the result independent of display order. Beta then Alpha gives
    ''' "Alpha,Beta", and an empty list gives "".
    ''' </summary>
    Private Shared Function Names(ByVal lvw As ListView) As String
        Return String.Join(",", lvw.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(s) s))
    End Function

    ''' <summary>
    ''' The form comes back through ByRef so the caller can still hide, close or inspect it. Show
    ''' runs before the field is read.
    ''' </summary>
    Private Function OpenList(ByRef frm As frmNearbyDeviceListview) As ObjectListView
        frm = New frmNearbyDeviceListview(Me.mUser)
        frm.Show()
        Return Field(Of ObjectListView)(frm, "lvw")
    End Function

    <Fact>
    Public Sub ListFollowsTheHostRefreshAsksAgainAndBackRemovesTheHandlers()
        Me.AddNearby("a", "Alpha")
        Dim frm As New frmNearbyDeviceListview(Me.mUser)
        frm.Show()
        Dim lvw As ObjectListView = Field(Of ObjectListView)(frm, "lvw")
        ' The list fills from the host on later ticks rather than in the constructor, so the test
        ' waits for the expected names instead of asserting at once.
        Assert.True(WaitFor(Function() Names(lvw) = "Alpha"))

        Me.AddNearby("b", "Beta")
        Assert.True(WaitFor(Function() Names(lvw) = "Alpha,Beta"))
        ' Deleting a device's file takes it off the list, just as writing one adds it.
        File.Delete(Path.Combine(Me.mStrFolder, "nearby", "a"))
        Assert.True(WaitFor(Function() Names(lvw) = "Beta"))

        ' Refresh reads the host at once, without waiting for the next tick.
        Me.AddNearby("c", "Gamma")
        Field(Of Button)(frm, "btnRefresh").PerformClick()
        Assert.Equal("Beta,Gamma", Names(lvw))

        Field(Of Button)(frm, "btnBack").PerformClick()
        Assert.True(frm.IsDisposed)
        ' VB keeps each event's handlers in a hidden field named after the event plus "Event".
        ' Nothing there means Back detached every handler the list had added to the user's nearby
        ' devices.
        Dim fldChanged As FieldInfo = GetType(AirNearbyDevices).GetField("OnNearbyDevicesChangedEvent", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Null(fldChanged.GetValue(Me.mUser.NearbyDevices))

        ' Opened again over an unchanged host, the list still shows the nearby devices.
        frm = New frmNearbyDeviceListview(Me.mUser)
        frm.Show()
        lvw = Field(Of ObjectListView)(frm, "lvw")
        Assert.True(WaitFor(Function() Names(lvw) = "Beta,Gamma"))
    End Sub

    <Fact>
    Public Sub OnlyAnotherColumnChangesTheSortKeyAndTheBuiltInSortIsCancelled()
        Dim frm As New frmNearbyDeviceListview(Me.mUser)
        frm.Show()
        Dim lvw As ObjectListView = Field(Of ObjectListView)(frm, "lvw")
        ' Column 0 holds the name and column 1 the platform, as the header-click test's orders
        ' show.
        Dim colName As OLVColumn = DirectCast(lvw.Columns(0), OLVColumn)
        Dim colPlatform As OLVColumn = DirectCast(lvw.Columns(1), OLVColumn)

        lvw.Sort(colPlatform, SortOrder.Ascending)
        Assert.Equal(1, frm.SortKey)
        ' Sorting by another column moves SortKey to that column's index, here from 1 to 0.
        ' Sorting the same column again in the other direction leaves it at 0.
        lvw.Sort(colName, SortOrder.Ascending)
        Assert.Equal(0, frm.SortKey)
        lvw.Sort(colName, SortOrder.Descending)
        Assert.Equal(0, frm.SortKey)
        ' LastSortColumn stays Nothing after these sorts, which shows ObjectListView's own sort
        ' was cancelled each time.
        Assert.Null(lvw.LastSortColumn)
    End Sub

    <Fact>
    Public Sub HeaderClickOrdersTheRowsByThatColumn()
        Me.AddNearby("a", "Zed")
        Me.AddNearby("b", "Apple", "iOS")
        Me.AddNearby("c", "Moto")
        Dim frm As frmNearbyDeviceListview = Nothing
        Dim lvw As ObjectListView = Me.OpenList(frm)
        Assert.True(WaitFor(Function() lvw.Items.Count = 3))
        ' Clicking header 0 orders by name. Header 1 orders by platform, so Android comes before
        ' iOS; the two Android rows appear as Moto then Zed.
        Raise(lvw, "OnColumnClick", New ColumnClickEventArgs(0))
        ' No OrderBy here, unlike Names, because this check is about the order the rows are
        ' displayed in.
        Assert.Equal("Apple,Moto,Zed", String.Join(",", lvw.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)))
        Raise(lvw, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal("Moto,Zed,Apple", String.Join(",", lvw.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)))
    End Sub

    <Fact>
    Public Sub GuideLinkOpensOneGuideEvenAfterItWasClosedAndScanSearches()
        ' The bottom control is built alone, with no list form around it, so the link and the scan
        ' picture are tested by themselves.
        Dim uc As New ucNearbyBottom()
        Dim lnk As LinkLabel = uc.Controls.OfType(Of LinkLabel)().First()
        Dim intSearches As Integer = 0
        AddHandler uc.OnClickSearching, Sub(c) intSearches += 1

        ' Two clicks in a row still leave exactly one guide open. After that guide is closed, one
        ' more click opens one guide again rather than none.
        Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Dim lstGuides = Application.OpenForms.OfType(Of frmNearbyNoDeviceGuide)().ToList()
        Assert.Equal(1, lstGuides.Count)
        lstGuides(0).Close()
        Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Assert.Equal(1, Application.OpenForms.OfType(Of frmNearbyNoDeviceGuide)().Count())

        ' One click on the picture raises OnClickSearching exactly once.
        Raise(uc.Controls.OfType(Of PictureBox)().First(), "OnClick", EventArgs.Empty)
        Assert.Equal(1, intSearches)
        Using frmInfo As New frmNeighborInfo(NeighborInfoType.NoFriend, True)
            Assert.Equal(NeighborInfoType.NoFriend, frmInfo.InfoType)
        End Using
    End Sub

    <Fact>
    Public Sub GuideShowsItsTextWithItsTriangleAndBothCloseWithTheList()
        Dim frm As New frmNearbyDeviceListview(Me.mUser)
        frm.Show()
        Dim lnk As LinkLabel = Find(Of ucNearbyBottom)(frm).Controls.OfType(Of LinkLabel)().First()
        Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Dim guide = Application.OpenForms.OfType(Of frmNearbyNoDeviceGuide)().Single()
        Assert.Equal("No device found nearby? Get help", Find(Of LinkLabel)(guide, "lblMain").Text)
        ' The triangle becomes visible some time after the guide, so the test waits for it before
        ' reading its position.
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmNearbyNoDeviceGuideTriangle)().Any(Function(f) f.Visible)))
        Dim triangle = Application.OpenForms.OfType(Of frmNearbyNoDeviceGuideTriangle)().Single()
        ' The triangle's right edge sits one pixel inside the guide's left edge; a guide at Left
        ' 300 gives a triangle Right of 301.
        Assert.Equal(guide.Left + 1, triangle.Right)

        ' Closing the list disposes both the guide and its triangle.
        frm.Close()
        Assert.True(guide.IsDisposed)
        Assert.True(triangle.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewlyFoundDeviceShowsOneTipWhoseClickBringsTheListBack()
        Me.AddNearby("a", "Alpha")
        Dim frm As frmNearbyDeviceListview = Nothing
        Dim lvw As ObjectListView = Me.OpenList(frm)
        Assert.True(WaitFor(Function() Names(lvw) = "Alpha"))
        Assert.Empty(Application.OpenForms.OfType(Of frmNearbyTip)())

        ' A device added after the list already shows Alpha counts as newly found, so a tip naming
        ' it appears.
        Me.AddNearby("n3", "Gamma")
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmNearbyTip)().Any()))
        Dim tip = Application.OpenForms.OfType(Of frmNearbyTip)().Single()
        Assert.Equal("Found Gamma nearby", Find(Of LinkLabel)(tip).Text)
        ' A second new device reaches the list while the tip is open, but no second tip is added.
        Me.AddNearby("n4", "Delta")
        Assert.True(WaitFor(Function() Names(lvw) = "Alpha,Delta,Gamma"))
        Assert.Single(Application.OpenForms.OfType(Of frmNearbyTip)())

        ' Once the list is hidden, a click on the tip's label makes it visible again.
        frm.Hide()
        Raise(Find(Of LinkLabel)(tip), "OnClick", EventArgs.Empty)
        Assert.True(frm.Visible)
        Find(Of Button)(tip, "btnclose").PerformClick()
        Assert.True(tip.IsDisposed)
    End Sub

    <Fact>
    Public Sub OpenedWithNoDeviceNearTheFirstDeviceFoundShowsTheTip()
        Dim frm As frmNearbyDeviceListview = Nothing
        Me.OpenList(frm)
        ' The opening report, of an empty list, comes one tick after opening.
        Assert.True(WaitFor(Function() GetType(frmNearbyDeviceListview).GetField("mLstListedIds", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm) IsNot Nothing))
        Me.AddNearby("a", "Alpha")
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmNearbyTip)().Any()))
        Assert.Equal("Found Alpha nearby", Find(Of LinkLabel)(Application.OpenForms.OfType(Of frmNearbyTip)().Single()).Text)
    End Sub

    <Fact>
    Public Sub TipLabelClickIsAFormClick()
        Dim frm As New frmNearbyTip()
        frm.Show()
        Dim intClicks As Integer = 0
        AddHandler frm.Click, Sub(s, e) intClicks += 1
        ' The click on the label reaches the form's Click handler exactly once.
        Raise(frm.Controls.OfType(Of LinkLabel)().First(), "OnClick", EventArgs.Empty)
        Assert.Equal(1, intClicks)
    End Sub

End Class
