''' <summary>
''' The main window the start opens, over a DeviceHost folder with two devices.
''' </summary>
<Collection("DeviceHost")>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID-named folder under the temp path gives each test instance its own DeviceHost data,
    ''' and Dispose deletes it.
    ''' </summary>
    Private ReadOnly mStrFolder As String = Path.Combine(Path.GetTempPath(), "main" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mSocket As New AirSocket()
    Private ReadOnly mFrm As frmMain

    ''' <summary>
    ''' DataFolder is set before the device files are written and before Connect, so the socket
    ''' reads these three devices.
    ''' </summary>
    Public Sub New()
        DeviceHost.Host.DataFolder = Me.mStrFolder
        Me.AddDevice("pixel", "name=Pixel 7" & vbLf & "remark=Test phone" & vbLf & "platform=Android" & vbLf & "online=true" & vbLf & "user=local")
        Me.AddDevice("tab", "name=Galaxy Tab" & vbLf & "remark=Warehouse" & vbLf & "platform=Android" & vbLf & "online=false" & vbLf & "user=local")
        ' This device belongs to user someoneelse, and the group caption below counts only the two
        ' "local" devices.
        Me.AddDevice("other", "name=Not mine" & vbLf & "platform=Android" & vbLf & "online=true" & vbLf & "user=someoneelse")
        Me.mSocket.Connect()
        ' CurDevice is set before frmMain is built, from the first device the socket's user lists.
        AirMore.CurDevice = Me.mSocket.User.Devices.First()
        Me.mFrm = New frmMain(Me.mSocket)
        Me.mFrm.Show()
        ' DoEvents runs the messages queued by Show, so each test sees a laid-out window.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The form is disposed before the socket is closed. The shared CurDevice is cleared so no
    ''' other test in the DeviceHost collection inherits it, and then the folder is deleted with
    ''' everything in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.mFrm.Dispose()
        Me.mSocket.Close()
        AirMore.CurDevice = Nothing
        Directory.Delete(Me.mStrFolder, True)
    End Sub

    ''' <summary>
    ''' Each device is a folder devices/&lt;id&gt; holding device.txt, with key=value lines
    ''' separated by vbLf.
    ''' </summary>
    Private Sub AddDevice(ByVal strId As String, ByVal strText As String)
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "devices", strId))
        File.WriteAllText(Path.Combine(Me.mStrFolder, "devices", strId, "device.txt"), strText)
    End Sub

    Private Function Grid() As tbDataGridViewEx
        ' The search looks only at direct children of the form, and Single requires exactly one
        ' grid in pnlContainer.
        Return Me.mFrm.Controls.Find("pnlContainer", False)(0).Controls.OfType(Of tbDataGridViewEx)().Single()
    End Function

    <Fact>
    Public Sub StartShowsTheModulesAndOneRowPerDeviceOfTheAccount()
        Assert.Same(Me.mFrm, AppContext.Mainform)
        Assert.Equal("Devices", Me.mFrm.GetClickedItemName())
        Assert.True(Me.mFrm.Controls.Find("rdbUserCenter", False)(0).Visible)
        Dim rows = Me.Grid().Rows.Cast(Of tbDataGridViewContactRow)().ToList()
        Assert.Equal(3, rows.Count)
        ' With the group row first, the grid holds 1 + 2 rows. Its caption counts Pixel 7 and
        ' Galaxy Tab, not the device of another user.
        Assert.Equal("My devices (2)", rows(0).tbText)
        ' The titles are sorted before comparing, so the order of device rows is not tested.
        Assert.Equal({"Galaxy Tab", "Pixel 7"}, rows.Skip(1).Select(Function(r) r.tbTitle).OrderBy(Function(s) s).ToArray())
        Dim rowPixel = rows.First(Function(r) r.tbTitle = "Pixel 7")
        Assert.Equal("Test phone", rowPixel.tbRemark)
        ' online=true in device.txt shows as the Online status.
        Assert.Equal(AirDeviceOnlineStatus.Online, rowPixel.tbDeviceOnlineStatues)
    End Sub

    <Fact>
    Public Sub ADeviceSavedWithNoNameIsListedUnderItsFallbackName()
        ' Clearing the name on the model and calling RefreshDeviceList lists the device under its
        ' id "tab", still with a Tag.
        Me.mSocket.User.Devices.First(Function(d) d.DeviceId = "tab").Name = ""
        Me.mFrm.RefreshDeviceList()
        Assert.Contains(Me.Grid().Rows.Cast(Of tbDataGridViewContactRow)(), Function(r) r.tbTitle = "tab" AndAlso r.Tag IsNot Nothing)
    End Sub

    <Fact>
    Public Sub ANewDeviceOfTheHostAppearsAsARow()
        Me.AddDevice("moto", "name=Moto G" & vbLf & "platform=Android" & vbLf & "online=true" & vbLf & "user=local")
        ' The device file is added after the window is up. WaitFor repeats the check until the
        ' grid reaches 4 rows (the group row plus three devices) instead of checking once.
        Assert.True(WaitFor(Function() Me.Grid().Rows.Count = 4))
    End Sub

    <Fact>
    Public Sub UnreadMessagesShowTheirCountOnTheDevicesItem()
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "messages"))
        File.WriteAllText(Path.Combine(Me.mStrFolder, "messages", "m1"), "type=Notification" & vbLf & "count=3")
        ' A message file with count=3 shows up in the text of the Devices item.
        Assert.True(WaitFor(Function() Me.mFrm.GetClickedItem().Text = "Devices (3)"))
    End Sub

    <Fact>
    Public Sub LeavingAfterATrayBalloonDisposesTheTrayIcon()
        ' mTray is a private field declared on frmMsgCenter but read from the main form.
        Dim frmTray As frmLogin = DirectCast(GetType(frmMsgCenter).GetField("mTray", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Me.mFrm), frmLogin)
        ' niTray is read as a non-public property of frmLogin, not as a field.
        Dim niTray As NotifyIcon = DirectCast(GetType(frmLogin).GetProperty("niTray", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frmTray), NotifyIcon)
        Directory.CreateDirectory(Path.Combine(Me.mStrFolder, "messages"))
        File.WriteAllText(Path.Combine(Me.mStrFolder, "messages", "m1"), "type=Notification" & vbLf & "count=3")
        ' The notification message makes the tray icon visible before the window is left.
        Assert.True(WaitFor(Function() niTray.Visible))
        ' The icon goes on the program's own way out, so no finaliser is left to fail once the program exits.
        Dim blnDisposed As Boolean = False
        ' The Disposed handler is attached before the close button is clicked, so the flag reports
        ' whether the close disposes the icon.
        AddHandler niTray.Disposed, Sub() blnDisposed = True
        Find(Of tbButton)(Me.mFrm, "btnclose").PerformClick()
        Assert.True(blnDisposed)
    End Sub

    <Fact>
    Public Sub SettingsClickIsLoggedForAnAndroidDevice()
        ' The log file is deleted first, so the assertion only sees text written by this click.
        Dim strLog As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs", "Event.log")
        If File.Exists(strLog) Then File.Delete(strLog)
        DirectCast(Me.mFrm.Controls.Find("btn_Setting", False)(0), tbButton).PerformClick()
        Assert.Contains("User clicked system setting button", File.ReadAllText(strLog))
    End Sub

    <Fact>
    Public Sub DeviceRowsPaintTheirTitleAndTheGroupRowItsCaption()
        Dim grid As tbDataGridViewEx = Me.Grid()
        ' Row 1 is the first device row, because row 0 is the group row.
        Dim rowDevice As DataGridViewRow = grid.Rows(1)
        Using bmpBefore As Bitmap = Me.PaintRow(grid, rowDevice.Index)
            DirectCast(rowDevice, tbDataGridViewContactRow).tbTitle = "A much longer device name"
            Using bmpAfter As Bitmap = Me.PaintRow(grid, rowDevice.Index)
                ' The count of dark pixels differs after the title changes, which shows the title
                ' is drawn from tbTitle at paint time.
                Assert.NotEqual(Me.Ink(bmpBefore), Me.Ink(bmpAfter))
            End Using
        End Using
        Using bmpGroup As Bitmap = Me.PaintRow(grid, 0)
            ' The group row has at least one dark pixel, which is its caption.
            Assert.True(Me.Ink(bmpGroup) > 0)
        End Using
    End Sub

    Private Function PaintRow(ByVal grid As DataGridView, ByVal intRow As Integer) As Bitmap
        ' Selection is cleared so a highlight does not change brightness between the two paints
        ' being compared.
        grid.ClearSelection()
        Dim rect As Rectangle = grid.GetRowDisplayRectangle(intRow, False)
        Dim bmp As New Bitmap(grid.Width, grid.Height)
        ' The whole grid is drawn into a bitmap, and the row is then cut out of it.
        grid.DrawToBitmap(bmp, New Rectangle(0, 0, grid.Width, grid.Height))
        ' The strip starts at x 0 and the row's top, has the row's height, and leaves off the
        ' rightmost 40 pixels of the row's width.
        Return bmp.Clone(New Rectangle(0, rect.Top, rect.Width - 40, rect.Height), bmp.PixelFormat)
    End Function

    ''' <summary>
    ''' How many pixels of the bitmap are dark (text).
    ''' </summary>
    Private Function Ink(ByVal bmp As Bitmap) As Integer
        Dim intCount As Integer = 0
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                ' A pixel counts as ink when its brightness is under 0.5, so white (1.0) never
                ' counts and black (0) always does.
                If bmp.GetPixel(x, y).GetBrightness() < 0.5F Then intCount += 1
            Next
        Next
        Return intCount
    End Function

End Class
