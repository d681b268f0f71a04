''' <summary>
''' A list of device rows in a grid: name, serial number, connection state and the operation
''' (a tbDataGridViewComboBoxCell).
''' </summary>
Public Class vTabListView
    Inherits UserControl

    Friend WithEvents tbDataGridView1 As New tbDataGridView() With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        For Each strName As String In New String() {"Name", "Serial number", "Connection"}
            Me.tbDataGridView1.Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = LanguageInterface.Instance.T(strName)})
        Next
        Me.tbDataGridView1.Columns.Add(New DataGridViewComboBoxColumn() With {.HeaderText = LanguageInterface.Instance.T("Operation"), .CellTemplate = New tbDataGridViewComboBoxCell()})
        Me.Controls.Add(Me.tbDataGridView1)
    End Sub

    Public Sub DeleteDeviceRow(ByVal row As DataGridViewRow)
        Me.tbDataGridView1.Rows.Remove(row)
    End Sub

End Class
