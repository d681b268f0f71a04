' Collects file or folder paths typed by the user, one per line, and exposes them through Paths as
' AirFileArgs for an IAddPushDeletePathFrm consumer. The checkbox and radio buttons set the same
' directory flag and path type on every entry. The OK, Cancel, From Task and From Device buttons
' only raise events, so the form's owner decides what each action does.
Imports quameVik.Android

Public Class frmAddPathFromText
    Implements IAddPushDeletePathFrm

    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler
    Public Event OnAddFromDevice As EventHandler
    Public Event OnAddFromTask As EventHandler

    Public ReadOnly Property Paths As List(Of AirFileArgs) Implements IAddPushDeletePathFrm.Paths
        Get
            ' The list is rebuilt on each read. Splitting on LF leaves a trailing CR on CRLF
            ' lines, which the Trim calls remove: "a\r\n\r\nb" gives "a\r", "\r", "b", and the
            ' blank middle line is skipped, leaving "a" and "b".
            Dim lines = txtPath.Text.Trim().Split(vbLf)
            Dim filePaths = New List(Of AirFileArgs)

            For Each p In lines
                If String.IsNullOrWhiteSpace(p) Then
                    Continue For
                End If

                Dim fp As New AirFileArgs
                fp.Path = p.Trim()
                ' These options are read at the moment Paths is read, not when the text was typed.
                fp.IsDirectory = chkIsDir.Checked
                fp.PathType = getPathType()

                filePaths.Add(fp)
            Next

            Return filePaths
        End Get
    End Property

    ''' <summary>
    ''' Any state other than Recursive checked, including no radio checked, yields Current.
    ''' </summary>
    Private Function getPathType() As SystemFilePathType

        If rdbRecursive.Checked Then
            Return SystemFilePathType.Recursive
        End If

        Return SystemFilePathType.Current
    End Function

    ''' <summary>
    ''' The base setup runs before the button handlers are attached.
    ''' </summary>
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        AddHandler btnOK.Click, AddressOf btnOK_Click
        AddHandler btnCancel.Click, AddressOf btnCancel_Click

        AddHandler btnFromTask.Click, AddressOf onBtnFromTaskClick
        AddHandler btnFromDevice.Click, AddressOf onBtnFromDeviceClick

    End Sub

    Protected Overrides Sub SetInterface()

        lblAddFileTitle.Text = AuxLang.GetString(AuxLang.Strings.addFiles)
        lblSystemFile.Text = AuxLang.GetString(AuxLang.Strings.affectOn)

        btnFromTask.Text = AuxLang.GetString(AuxLang.Strings.fromTask)
        btnFromDevice.Text = AuxLang.GetString(AuxLang.Strings.fromDevice)

        btnOK.Text = AuxLang.GetString(AuxLang.Strings.mOK)
        btnCancel.Text = AuxLang.GetString(AuxLang.Strings.cancel)


        chkIsDir.Text = AuxLang.GetString(AuxLang.Strings.isFolder)
        rdbRecursive.Text = AuxLang.GetString(AuxLang.Strings.recursive)
        rdbCurrent.Text = AuxLang.GetString(AuxLang.Strings.onlyCurrent)
    End Sub

    ''' <summary>
    ''' No validation or closing happens here; handling is left to subscribers of each event.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnOK(Me, e)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnCancel(Me, e)
    End Sub

    Private Sub onBtnFromDeviceClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnAddFromDevice(Me, e)
    End Sub

    Private Sub onBtnFromTaskClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnAddFromTask(Me, e)
    End Sub
End Class
