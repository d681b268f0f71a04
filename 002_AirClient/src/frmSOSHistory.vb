''' <summary>
''' The remote-support history window that frmShareCode keeps: one ucRemoteSupportHistory row a
''' code connected to. Choosing a row raises Selected (sender: the row) and closes the window; a
''' remark edited in a row is saved with its code when the box is left.
''' </summary>
Public Class frmSOSHistory
    Inherits Form

    Public Event Selected As EventHandler

    Private ReadOnly pnlList As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True,
        .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.White}

    Public Sub New()
        Me.Text = "History"
        Me.ClientSize = New Size(660, 400)
        Me.Controls.Add(Me.pnlList)
        Dim lstHistory As List(Of AirRemoteSupportHistory) = frmSOS.GetHistory()
        For Each history As AirRemoteSupportHistory In lstHistory
            Dim uc As New ucRemoteSupportHistory(history)
            AddHandler uc.Selected, Sub(sender, e)
                                        RaiseEvent Selected(sender, e)
                                        Me.Close()
                                    End Sub
            ' The row's own Leave handler has put the text in the history first.
            AddHandler uc.txtRemark.Leave, Sub() frmSOS.SaveHistory(lstHistory)
            Me.pnlList.Controls.Add(uc)
        Next
    End Sub

End Class
