' A row showing one remote-support history entry's code and remark, which can be selected or have
' its remark edited in place. The remark box's OnInputBox event tints the panel and makes the box
' writable. Leaving the box copies changed text into the history object, then FinishEditing
' restores the read-only look. Clicking the code label or the main panel raises Selected with this
' control as the sender, so the owner can read History.
Imports quameVik.Android

Public Class ucRemoteSupportHistory
    Public Event Selected As EventHandler
    Private mHistory As AirRemoteSupportHistory

    Public ReadOnly Property History As AirRemoteSupportHistory
        Get
            Return Me.mHistory
        End Get
    End Property

    Public Sub New(ByVal history As AirRemoteSupportHistory)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        Me.mHistory = history
        Me.lblCode.Text = Me.GetCodeDisplayName(history.Code)
        Me.txtRemark.Text = history.Remark


        AddHandler Me.btnRemark.Click, AddressOf btnRemark_Click
        AddHandler Me.txtRemark.OnInputBox, AddressOf txtRemark_OnInputBox
    End Sub

    Private Sub ucRemoteSupportHistory_VisibleChanged()
        Me.btnEdit.Visible = Me.Visible
    End Sub

    Private Function GetCodeDisplayName(ByVal strCode As String) As String
        Return strCode
    End Function

    Private Sub lblCode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblCode.Click, pnlMain.Click
        RaiseEvent Selected(Me, e)
    End Sub

    Private Sub btnRemark_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.txtRemark.Focus()
    End Sub

    Private Sub txtRemark_OnInputBox(ByVal sender As Object, ByVal e As EventArgs)
        Me.pnlMain.BackColor = Color.FromArgb(&HFFF9F9F9)
        Me.txtRemark.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Restores the panel colour and locks the remark box again; it does not save the remark text.
    ''' </summary>
    Public Sub FinishEditing()
        Me.pnlMain.BackColor = Color.White
        Me.txtRemark.ReadOnly = True
    End Sub

    Private Sub txtRemark_Leave() Handles txtRemark.Leave
        ' The remark is assigned only when the text differs, so an unchanged box leaves the
        ' history's Remark untouched.
        If Me.mHistory.Remark <> Me.txtRemark.Text Then
            Me.mHistory.Remark = Me.txtRemark.Text
        End If
        Me.FinishEditing()
    End Sub

    Private Sub txtRemark_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.FinishEditing()
        End If
    End Sub

End Class
