''' <summary>
''' The device-list rows, the grid's events and the text cell, painted in a grid of one column.
''' </summary>
Public Class RowsTests

    ''' <summary>
    ''' The grid is 700×90, with one text-cell column filling its width, no headers and no new-row
    ''' line. The given row is set to 40 pixels high after it is added.
    ''' </summary>
    Private Function NewGrid(ByVal row As DataGridViewRow) As tbDataGridViewEx
        Dim grid As New tbDataGridViewEx() With {.Size = New Size(700, 90), .RowHeadersVisible = False, .ColumnHeadersVisible = False,
            .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BorderStyle = BorderStyle.None}
        grid.Columns.Add(New DataGridViewColumn(New tbDataGridViewTextBoxCellEx()))
        grid.Rows.Add(row)
        row.Height = 40
        Return grid
    End Function

    ''' <summary>
    ''' First and last x of the last row's pixels that match, and how many match (0 when none).
    ''' </summary>
    Private Function Span(ByVal grid As DataGridView, ByVal match As Func(Of Color, Boolean)) As Integer()
        ' Only the last row is scanned, across its full width. Its top and bottom pixel lines
        ' (Top+1 to Bottom-2) are skipped. Count is in pixels, not columns: matches at x 390 and
        ' 400 in three lines each give {390, 400, 6}.
        Dim rect As Rectangle = grid.GetRowDisplayRectangle(grid.Rows.Count - 1, False)
        Dim lst As New List(Of Integer)
        Using bmp As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(bmp, New Rectangle(Point.Empty, grid.Size))
            For x As Integer = 0 To rect.Width - 1
                For y As Integer = rect.Top + 1 To rect.Bottom - 2
                    If match(bmp.GetPixel(x, y)) Then lst.Add(x)
                Next
            Next
        End Using
        Return If(lst.Count = 0, {0, 0, 0}, {lst.Min(), lst.Max(), lst.Count})
    End Function

    <Fact>
    Public Sub ShowMoreRowDrawsShowMoreAndWhenLoadingTheLoadingTextFurtherRight()
        Dim row As New tbDataGridShowMoreViewRow()
        Using grid As tbDataGridViewEx = Me.NewGrid(row)
            ' One plain row is inserted in front, so the show-more row is last and is the one Span
            ' scans.
            grid.Rows.Insert(0, 1)
            ' Any pixel that is not the F9F9F9 background counts as text.
            Dim isText As Func(Of Color, Boolean) = Function(c) c.ToArgb() <> Color.FromArgb(&HF9, &HF9, &HF9).ToArgb()
            row.SetNormal()
            Dim intMore As Integer() = Me.Span(grid, isText)
            row.SetLoading()
            Dim intLoading As Integer() = Me.Span(grid, isText)
            ' The show-more text starts near x 390–395, and the loading text near x 490–495.
            Assert.InRange(intMore(0), 390, 395)
            Assert.InRange(intLoading(0), 490, 495)
            ' "Click to show more" is wider than "Loading...".
            Assert.True(intMore(1) - intMore(0) > intLoading(1) - intLoading(0) + 20)
        End Using
    End Sub

    <Fact>
    Public Sub TextCellOfAVNCRowDrawsItsValueInItsColourAlignedWithinItsMargin()
        Using grid As tbDataGridViewEx = Me.NewGrid(New tbDataGridViewVNCRow())
            Dim cell = DirectCast(grid.Rows(0).Cells(0), tbDataGridViewTextBoxCellEx)
            cell.Value = "MMMM"
            cell.tbForeColor = Color.Red
            cell.tbHoriAlignment = HorizontalAlignment.Right
            ' Right-aligned with a margin of 20, the last red pixel falls between x 670 and 679 on
            ' the 700-wide grid, and the first lies past the middle at 350.
            cell.tbHorizonMargin = 20
            Dim isRed As Func(Of Color, Boolean) = Function(c) c.R > 180 AndAlso c.G < 100 AndAlso c.B < 100
            Dim intRed As Integer() = Me.Span(grid, isRed)
            Assert.InRange(intRed(1), grid.Width - 30, grid.Width - 21)
            Assert.True(intRed(0) > grid.Width \ 2)
            ' Drawn once: the cell style's black text is not drawn under it.
            Assert.Equal(0, Me.Span(grid, Function(c) c.GetBrightness() < 0.3F)(2))
            ' With no value, no red pixel is drawn.
            cell.Value = Nothing
            Assert.Equal(0, Me.Span(grid, isRed)(2))
        End Using
    End Sub

    <Fact>
    Public Sub ContactRowDotShowsTheOnlineStateUnlessTurnedOffAndGroupRowsHaveNone()
        Dim row As New tbDataGridViewContactRow() With {.tbTitle = "Pixel", .tbDeviceOnlineStatues = AirDeviceOnlineStatus.Online}
        Using grid As tbDataGridViewEx = Me.NewGrid(row)
            ' This counts pixels of exactly one colour: LimeGreen marks online and Silver offline.
            ' Each visible dot spans more than 20 pixels.
            Dim dots As Func(Of Color, Integer) = Function(clr) Me.Span(grid, Function(c) c.ToArgb() = clr.ToArgb())(2)
            Assert.True(dots(Color.LimeGreen) > 20)
            row.tbDeviceOnlineStatues = AirDeviceOnlineStatus.Offline
            Assert.Equal(0, dots(Color.LimeGreen))
            Assert.True(dots(Color.Silver) > 20)
            row.tbDrawDeviceStatus = False
            Assert.Equal(0, dots(Color.Silver))
            ' The group row is added and the first row removed, so the group row is last and is
            ' the one scanned.
            grid.Rows.Add(New tbDataGridViewContactRow(True, "Group"))
            grid.Rows.RemoveAt(0)
            Assert.Equal(0, dots(Color.Silver) + dots(Color.LimeGreen))
        End Using
    End Sub

    <Fact>
    Public Sub GridOnMethodsRaiseTheirEventsWithTheGivenArgs()
        ' The grid is never shown. Each On method is called directly, and the handlers check that
        ' the sender is this grid and the args are the same instance.
        Dim grid As New tbDataGridViewEx()
        Dim e1 As New CellButtonEventArgs(2, 1, CellButtonStyle.Edit)
        Dim lst As New List(Of String)
        AddHandler grid.CellButtonClick, Sub(s, e) lst.Add("click " & (s Is grid AndAlso e Is e1))
        AddHandler grid.ShowToolTip, Sub(s, e) lst.Add("tip " & (s Is grid AndAlso e Is e1))
        AddHandler grid.ShowCollectToolTip, Sub(i, b) lst.Add("collecttip " & i & " " & b)
        AddHandler grid.CellCollectButtonClick, Sub(i) lst.Add("collect " & i)
        grid.OnCellButtonClick(e1)
        grid.OnShowToolTip(e1)
        grid.OnShowCollectToolTip(3, True)
        grid.OnCollectCellButtonClick(5)
        Assert.Equal({"click True", "tip True", "collecttip 3 True", "collect 5"}, lst)
    End Sub

End Class
