' An edit dialog for a device's name and remark, filled in from the AirDevice given to the
' constructor. GetInstance builds a new form on every call. On OK, a name that
' PhoneNumberHavingLetter flags brings up a key-form message and keeps the dialog open. Otherwise
' DialogResult becomes OK and the form closes. Enter triggers OK, and Escape first dismisses an
' open key-form message, then on a later press closes the window.
Imports quameVik.Android
Imports quameVik.CoreModule

Public Class frmEditDevice

    Private Shared oWindow As frmEditDevice = Nothing
    Private Shared oLocker As Object = New Object()

    ''' <summary>
    ''' Source for the initial text box values; when it is Nothing, the boxes keep their designer
    ''' contents.
    ''' </summary>
    Private ReadOnly dev As AirDevice

    Public Sub New(dev As AirDevice)
        Me.dev = dev
        InitializeComponent()
        InitCustomComponents()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.DisplayLanguage()
        ' The window icon is made from the title picture's current image.
        Me.Icon = Me.LblTitle.Pic.Image.ToIcon()
        Me.lblTitle.BackColor = SkinColor.WindowTitleColor
        Me.btnRestore.Switch = False
        Me.mResourceUtil.SetButtonSkinResource(Me.btnClose, mskin.btnClose_Image)
    End Sub


    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        mResourceUtil.SetPictureBoxSkinResource(LblTitle.Pic, mskin.main_Logo2_Image)

        If dev IsNot Nothing Then

            Me.txtName.Text = dev.Name
            Me.txtRemark.Text = dev.Comment

        End If

        Me.FixTextBoxBackColor()


        ' Yes and No answers from the key-form message are sent to frmKeyForm_Yes and
        ' frmKeyForm_No.
        AddHandler Me.mKeyCtl.No, AddressOf Me.frmKeyForm_No
        AddHandler Me.mKeyCtl.Yes, AddressOf Me.frmKeyForm_Yes


    End Sub

    Public Shared Function GetInstance(dev As AirDevice) As frmEditDevice
        ' No shared instance is reused; each call returns a new dialog bound to dev.
        Return New frmEditDevice(dev)
    End Function

    Private Sub AddDragHandlers(parent As Control)

        For Each child As Control In parent.Controls
            AddHandler child.MouseDown, AddressOf Me.frm_MouseDown
            AddHandler child.MouseMove, AddressOf Me.frm_MouseMove
            AddHandler child.MouseUp, AddressOf Me.frm_MouseUp

            ' Only these container types are searched for nested controls.
            If TypeOf child Is Panel OrElse TypeOf child Is SplitContainer OrElse TypeOf child Is TabPage OrElse TypeOf child Is TabControl Then
                AddDragHandlers(child)
            End If

        Next
    End Sub


    Private Sub BtnClose_Click(sender As Object, e As MouseEventArgs) Handles btnClose.MouseClick

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As MouseEventArgs) Handles btnCancel.MouseClick

        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' When this check is true, DialogResult stays unset, so a ShowDialog caller keeps waiting
        ' while the message is shown.
        If Me.PhoneNumberHavingLetter(Me.txtName.Text.Trim()) Then
            Me.ShowKeyForm(New IMKeyFormPara() With {.BtnList = Nothing, .Parent = Me,
            .Msg = IMUtil.GetResourceString("non_valid_input"),
            .MsgImgList = Nothing})
            Me.SetWindowsForeground()
            Return
        End If

        ' Setting DialogResult before Close lets a ShowDialog caller see OK.
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Lbl_TextChanged(sender As Object, e As EventArgs)
        Me.FixTextBoxBackColor()
    End Sub

    Private Sub FixTextBoxBackColor()
        mResourceUtil.SetTextBoxColor(txtName)
        mResourceUtil.SetTextBoxColor(txtRemark)
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)

        ' Drops the icon reference once the form has closed.
        Me.Icon = Nothing

    End Sub

    Private Sub frmEditDevice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter goes through the same validation as clicking OK; the handler does not read its
        ' event args, so passing Nothing is harmless.
        If e.KeyChar = Chr(Keys.Return) Then
            'OK
            Me.btnOk_Click(sender, Nothing)
            e.Handled = True
            Return
        End If

        ' This check comes before the plain Escape case, so with a message open Escape removes
        ' only that message and the dialog stays.
        If Me.mKeyCtl.Count > 0 AndAlso e.KeyChar = Chr(Keys.Escape) Then
            Me.mKeyCtl.Remove()
            e.Handled = True
            Return
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            ' With no message open, Escape closes the window through the close button's handler.
            Me.btnClose_Click(sender, Nothing)
            e.Handled = True
            Return
        End If
    End Sub

End Class
