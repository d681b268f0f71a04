Partial Class tbMessageBox
    Inherits frmPngBase

    Private Sub InitializeComponent()

    End Sub

End Class
