''' <summary>
''' The program's string helpers.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub EllipsisKeepsBothEndsWithinTheLimit()
        ' The input is 30 characters and the limit is 20. The expected result is "abcdefgh" (8)
        ' plus "..." (3) plus "wxyz0123" (8), which is 19 characters: both ends are kept equally
        ' and the total stays under the limit.
        Dim strText As String = "abcdefghijklmnopqrstuvwxyz0123"
        Assert.Equal("abcdefgh...wxyz0123", StringHelper.GetEllipsisString(strText, 20))
        ' Text already within the limit comes back unchanged, and Nothing comes back as an empty
        ' string rather than Nothing.
        Assert.Equal("short", StringHelper.GetEllipsisString("short", 20))
        Assert.Equal(String.Empty, StringHelper.GetEllipsisString(Nothing, 20))
    End Sub

    <Fact>
    Public Sub LinkLabelTakesTheFirstQuotedPartAsLink()
        Dim lnk As New LinkLabel()
        ' The doubled quotes in the literal put one quote pair around "here". The quotes are
        ' removed from the shown text, and the link starts at 6, the index of "h" in "Click here
        ' now".
        StringHelper.LinkLabelAddLinks(lnk, "Click ""here"" now")
        Assert.Equal("Click here now", lnk.Text)
        Assert.Equal(6, lnk.Links(0).Start)
        Assert.Equal("here", lnk.Links(0).LinkData)
    End Sub

    <Fact>
    Public Sub LineBreaksAreClearedOrEachMadeOneCr()
        ' Each of CrLf, Cr and Lf is removed, and a CrLf pair goes as a whole, so "abcd" has no
        ' stray character left between a and b.
        Assert.Equal("abcd", StringHelper.ClearvbCrLf("a" & vbCrLf & "b" & vbCr & "c" & vbLf & "d"))
        ' CrLf and Lf each become a single vbCr, so a CrLf does not turn into two breaks.
        Assert.Equal("a" & vbCr & "b" & vbCr & "c", StringHelper.StandardvbCrLf("a" & vbCrLf & "b" & vbLf & "c"))
    End Sub

    <Fact>
    Public Sub QuotedPartsAreDroppedAndTheFirstMiddlePartIsTaken()
        ' Each quoted part is dropped with its quotes, leaving the spaces on both sides, hence the
        ' double spaces. The trailing lone quote has no partner and stays.
        Assert.Equal("Open  or  """, StringHelper.GetNoLinksString("Open ""Settings"" or ""Help"" """))
        ' Only the first match between "id=" and ";" is taken, so "42" is returned and "7" is not.
        Assert.Equal("42", StringHelper.GetMiddleString("id=42;id=7;", "id=", ";"))
        ' An empty value between the markers gives an empty string.
        Assert.Equal(String.Empty, StringHelper.GetMiddleString("id=;", "id=", ";"))
    End Sub

    ''' <summary>
    ''' Draws the element on white and tells which pixels came out red.
    ''' </summary>
    Private Function RedOf(ByVal element As IAnnotationElement) As Func(Of Integer, Integer, Boolean)
        ' The bitmap is 100 by 100, and every element drawn in these tests fits inside it.
        Dim bmp As New Bitmap(100, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            element.Draw(g)
        End Using
        ' A pixel counts as red when R is over 200 and G under 90, so white (G 255) never counts.
        ' The lambda closes over bmp, which therefore stays alive for later queries.
        Return Function(x, y) bmp.GetPixel(x, y).R > 200 AndAlso bmp.GetPixel(x, y).G < 90
    End Function

    <Fact>
    Public Sub AnnotationElementsDrawTheShapeTheyHoldInTheirColour()
        ' The rectangle spans x 10 to 50 and y 10 to 40. (10, 25) lies on its left edge and (30,
        ' 25) lies inside it, so only the outline is drawn, not a fill.
        Dim rect = Me.RedOf(New RectangleElement(New Rectangle(10, 10, 40, 30), Color.Red, 3))
        Assert.True(rect(10, 25) AndAlso Not rect(30, 25))
        ' (30, 10) is the top of a circle in the 10..50 box. (11, 11) is a corner of the box that
        ' lies outside the curve.
        Dim circle = Me.RedOf(New CircleElement(New Rectangle(10, 10, 40, 40), Color.Red, 3))
        Assert.True(circle(30, 10) AndAlso Not circle(11, 11))
        ' From (10, 60) up to (70, 20).
        Dim arrow = Me.RedOf(New ArrowElement(New Rectangle(10, 60, 60, -40), Color.Red, 3))
        ' The line runs from (10, 60) to (70, 20), so its midpoint is ((10+70)/2, (60+20)/2) =
        ' (40, 40). (40, 60) is off the line.
        Assert.True(arrow(40, 40) AndAlso Not arrow(40, 60))
        ' A zero-size rectangle at (50, 50) gives only the text's starting corner.
        Dim text = Me.RedOf(New TextElement("Hi", New Rectangle(50, 50, 0, 0), Color.Red, 3))
        ' Every one of the 10,000 pixels is tested, and the red ones are collected.
        Dim lstRed = (From x In Enumerable.Range(0, 100) From y In Enumerable.Range(0, 100) Where text(x, y) Select New Point(x, y)).ToList()
        Assert.NotEmpty(lstRed)
        ' All red pixels lie right of and below (50, 50), so the text grows from its corner in
        ' that direction.
        Assert.All(lstRed, Sub(p) Assert.True(p.X >= 50 AndAlso p.Y >= 50))
        ' The path is kept, so a line added after the element is made is drawn.
        Dim pth As New Drawing2D.GraphicsPath()
        Dim element As New PathElement(pth, Color.Red, 10)
        pth.AddLine(10, 80, 90, 80)
        ' The line at y 80 runs from x 10 to 90 with width 10, so (50, 80) is on it. The point is
        ' red only if the element reads the path when drawing, not when it is made.
        Assert.True(Me.RedOf(element)(50, 80))
    End Sub

    <Fact>
    Public Sub TransparentPanelShowsOnAForm()
        ' The Using block disposes both the form and the panel at its end.
        Using frm As New Form(), pnl As New TransparentPanel()
            frm.Controls.Add(pnl)
            frm.Show()
            ' Showing the form creates the panel's window handle, so the panel survives being
            ' shown.
            Assert.True(pnl.IsHandleCreated)
        End Using
    End Sub

    <Fact>
    Public Sub PaletteIsOpaqueAndListImagesLoadWithTheirOwnCollapsedCopy()
        ' Every public field of ColorHelper whose type is Color is read through GetValue(Nothing),
        ' that is, as a shared field.
        Dim lstColors = GetType(ColorHelper).GetFields().Where(Function(f) f.FieldType Is GetType(Color)).Select(Function(f) CType(f.GetValue(Nothing), Color)).ToList()
        ' Each palette colour must have alpha 255.
        Assert.All(lstColors, Sub(c) Assert.Equal(255, CInt(c.A)))
        ' And &HFFFFFF masks off the alpha byte, so only the RGB part is compared.
        Assert.Equal(&H6D7177, ColorHelper.BusinessTipTextColor.ToArgb() And &HFFFFFF)
        ' Every public field of DataGridViewDefaultResources is read; there must be 23 of them,
        ' and each must hold an Image.
        Dim lstImages = GetType(DataGridViewDefaultResources).GetFields().Select(Function(f) f.GetValue(Nothing)).ToList()
        Assert.Equal(23, lstImages.Count)
        Assert.All(lstImages, Sub(o) Assert.IsAssignableFrom(Of Image)(o))
        ' The expand and not-expand images must be separate objects, not one shared instance.
        Assert.NotSame(DataGridViewDefaultResources.ImgExpand, DataGridViewDefaultResources.ImgNotExpand)
    End Sub

End Class
