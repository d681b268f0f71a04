''' <summary>
''' A bottom strip for the nearby-device list that turns clicks on the scan picture or the searching
''' label into one OnClickSearching event, passing itself as the sender. Its link opens a no-device
''' guide window. That window is kept in a single field and reused until it is disposed, and the
''' window is closed when this panel is disposed.
''' </summary>
Public Class ucNearbyBottom
    Public Event OnClickSearching(ByVal sender As ucNearbyBottom)

    Private mNoDeviceGuide As frmNearbyNoDeviceGuide

    Private mToolTip As ToolTip

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        AddHandler Me.lblSearchGuide.LinkClicked, AddressOf lblSearchGuide_LinkClicked
        AddHandler Me.picScan.Click, AddressOf Me.picScan_Click
        AddHandler Me.lblSearching.Click, AddressOf Me.lblSearching_Click
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub lblSearchGuide_LinkClicked(
sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Closing a window opened with Show disposes it, so the field is checked for IsDisposed as
        ' well as Nothing; calling Show on a disposed form would throw.
        If IsNothing(Me.mNoDeviceGuide) = True OrElse Me.mNoDeviceGuide.IsDisposed Then
            Me.mNoDeviceGuide = New frmNearbyNoDeviceGuide
        End If
        Me.mNoDeviceGuide.Show()
        Me.mNoDeviceGuide.Focus()
    End Sub

    ''' <summary>
    ''' The panel goes when the nearby list closes, and takes the guide with it.
    ''' </summary>
    Private Sub ucNearbyBottom_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If Me.mNoDeviceGuide IsNot Nothing Then Me.mNoDeviceGuide.Close()
    End Sub

    Private Sub picScan_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent OnClickSearching(Me)
    End Sub

    Private Sub lblSearching_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent OnClickSearching(Me)
    End Sub
End Class
