' A small hint form: clicking its close button or pressing Escape raises NormalClick for
' listeners, then hides the form without closing it.
Imports quameVik.Components


Public Class frmExitHint
    Public Event NormalClick As EventHandler

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RaiseEvent NormalClick(Me, EventArgs.Empty)
        Me.Hide()
    End Sub

    Private Sub frmExitHint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape runs the close handler, so listeners get the same event.
            Me.btnClose_Click(sender, e)
        End If
    End Sub
End Class
