Partial Public Class ucPageControl

    ''' <summary>
    ''' Shows page intPage (1-based) and raises OnPageChanged, as a click on its label does.
    ''' </summary>
    Public Sub GotoPage(ByVal intPage As Integer)
        Me.CurrentPage = intPage
        Me.CurrentPageChanged()
    End Sub

End Class
