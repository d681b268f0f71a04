Partial Public Class ucPageControl

    ''' <summary>
    ''' Shows page intPage (1-based) and raises OnPageChanged, as a click on its label does.
    ''' </summary>
    Public Sub GotoPage(ByVal intPage As Integer)
        Me.CurrentPage = intPage
        Me.CurrentPageChanged()
    End Sub

    ''' <summary>
    ''' Numbers the four page labels with the pages around the current one (Tag and text the page
    ''' number), between the previous and next buttons; labels past the last page are hidden, the
    ''' current page is not a link.
    ''' </summary>
    Private Sub RefreshPageLabels()
        Dim labels As LinkLabel() = {Me.lblPagePos1, Me.lblPagePos2, Me.lblPagePos3, Me.lblPagePos4}
        Dim intStart As Integer = Math.Max(1, Math.Min(Me.mCurrentPageIndex - 1, Me.TotalPageCount - labels.Length + 1))
        For i As Integer = 0 To labels.Length - 1
            labels(i).Text = CStr(intStart + i)
            labels(i).Tag = intStart + i
            labels(i).Visible = intStart + i <= Me.TotalPageCount
            labels(i).Location = New Point(Me.btnPre.Right + 4 + i * 14, Me.btnPre.Top + (Me.btnPre.Height - labels(i).Height) \ 2)
            labels(i).LinkArea = New LinkArea(0, If(intStart + i = Me.mCurrentPageIndex, 0, labels(i).Text.Length))
        Next
    End Sub

End Class
