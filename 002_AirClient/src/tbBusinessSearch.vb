''' <summary>
''' Search box of the device lists; its Text is the search text.
''' </summary>
Public Class tbBusinessSearch
    Inherits UserControl

    Private WithEvents txtInput As New TextBox() With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.FixedSingle}

    Public Sub New()
        Me.Controls.Add(Me.txtInput)
    End Sub

    <System.ComponentModel.Browsable(True)>
    Public Overrides Property Text As String
        Get
            Return Me.txtInput.Text
        End Get
        Set(value As String)
            Me.txtInput.Text = value
        End Set
    End Property

    Private Sub txtInput_TextChanged(sender As Object, e As EventArgs) Handles txtInput.TextChanged
        Me.OnTextChanged(e)
    End Sub
End Class
