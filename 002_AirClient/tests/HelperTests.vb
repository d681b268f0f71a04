''' <summary>
''' A20: the program's string helpers.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub EllipsisKeepsBothEndsWithinTheLimit()
        Dim strText As String = "abcdefghijklmnopqrstuvwxyz0123"
        Assert.Equal("abcdefgh...wxyz0123", StringHelper.GetEllipsisString(strText, 20))
        Assert.Equal("short", StringHelper.GetEllipsisString("short", 20))
        Assert.Equal(String.Empty, StringHelper.GetEllipsisString(Nothing, 20))
    End Sub

    <Fact>
    Public Sub LinkLabelTakesTheFirstQuotedPartAsLink()
        Dim lnk As New LinkLabel()
        StringHelper.LinkLabelAddLinks(lnk, "Click ""here"" now")
        Assert.Equal("Click here now", lnk.Text)
        Assert.Equal(6, lnk.Links(0).Start)
        Assert.Equal("here", lnk.Links(0).LinkData)
    End Sub

End Class
