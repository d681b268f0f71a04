''' <summary>
''' A list of device rows in a grid.
''' </summary>
Public Class vTabListView
    Inherits UserControl

    Friend WithEvents tbDataGridView1 As New tbDataGridView() With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Controls.Add(Me.tbDataGridView1)
    End Sub

    Public Sub DeleteDeviceRow(ByVal row As DataGridViewRow)
        Me.tbDataGridView1.Rows.Remove(row)
    End Sub

End Class
