' A modal guide that shows a tall picture panel one 250-pixel page at a time. The previous and
' next buttons scroll the panel, and CalcButtonVisible hides whichever button has nothing left to
' reach. ShowGuide opens a new instance each time and disposes it after the dialog closes.
Imports System.Windows.Forms
Imports quameVik.Components
Imports quameVik.Core
Imports quameVik.Android
Imports quameVik.Device.Recovery

Public Class frmUSBDebugGuide
    Private Shared mGuideForm As New frmUSBDebugGuide

    Public Shared Sub ShowGuide()
        Using frmGuide As New frmUSBDebugGuide
            frmGuide.ShowDialog()
        End Using
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        ' Both paging buttons move 130 pixels left, and the close button sits 10 pixels right of
        ' the next button.
        btnPreviousPage.Left -= 130
        btnNextPage.Left -= 130
        btnclose.Left = btnNextPage.Right + 10
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        btnclose.Image = IMGClose
        btnPreviousPage.Cursor = Cursors.Hand
        btnNextPage.Cursor = Cursors.Hand
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        ' Closing ends the ShowDialog call made in ShowGuide, which then disposes the guide.
        Me.Close()
    End Sub

    Private Sub btnPreviousPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviousPage.Click
        If Not IsDisposed AndAlso Not Disposing Then
            SyncLock Me
                ' The AutoScrollPosition getter returns negative offsets, but the setter takes
                ' positive ones, so the value is negated first; at Y = -500 this sets 250, one
                ' page up.
                pnlPicGuides.AutoScrollPosition = New Point(0, -pnlPicGuides.AutoScrollPosition.Y - 250)
            End SyncLock
            ' Setting the position raises no Scroll event, so the buttons are checked here.
            CalcButtonVisible()
        End If
    End Sub

    Private Sub btnNextPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextPage.Click
        If Not IsDisposed AndAlso Not Disposing Then
            SyncLock Me
                pnlPicGuides.AutoScrollPosition = New Point(0, -pnlPicGuides.AutoScrollPosition.Y + 250)
            End SyncLock
            CalcButtonVisible()
        End If
    End Sub

    Private Sub pnlPicGuides_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlPicGuides.Scroll
        CalcButtonVisible()
    End Sub

    Private Sub CalcButtonVisible()
        ' Y is 0 at the top, so previous shows only after scrolling down.
        btnPreviousPage.Visible = (pnlPicGuides.AutoScrollPosition.Y < 0)
        ' With a Maximum of 1000, next stays visible while Y is above -750, which is more than one
        ' page from the end.
        btnNextPage.Visible = (pnlPicGuides.AutoScrollPosition.Y > (250 - pnlPicGuides.VerticalScroll.Maximum))
    End Sub
End Class
