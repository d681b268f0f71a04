Partial Class frmEditDevice

    ''' <summary>
    ''' Puts the window's texts through the language file.
    ''' </summary>
    Private Sub DisplayLanguage()
        For Each ctl As Control In New Control() {Me, Me.lblName, Me.lblRemark, Me.lblNameTip, Me.lblRemarkTip, Me.btnOk, Me.btnCancel}
            ctl.Text = LanguageInterface.Instance.GetString(ctl.Text)
        Next
        Me.lblTitle.Text = Me.Text
    End Sub

    ''' <summary>
    ''' Either answer dismisses the notice; the window stays open for a new name.
    ''' </summary>
    Private Sub frmKeyForm_No(ByVal sender As Object, ByVal e As EventArgs)
        Me.mKeyCtl.Remove()
    End Sub

    Private Sub frmKeyForm_Yes(ByVal sender As Object, ByVal e As EventArgs)
        Me.mKeyCtl.Remove()
    End Sub

End Class
