''' <summary>
''' A message dialog with OK and Cancel buttons that the caller shows or hides.
''' </summary>
Public Class frmCustomMessageBox
    Inherits Form

    ''' <summary>
    ''' Friend so the caller can set the message text; Fill makes it take the whole area above the
    ''' button row.
    ''' </summary>
    Friend lblMessage As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private btnOK As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
    Private btnCancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' These flags back the getters so they return what was last set; a button's own Visible reads
    ''' False until the form itself is shown.
    ''' </summary>
    Private mblnShowOK As Boolean = True
    Private mblnShowCancel As Boolean = True

    Public Sub New(ByVal airDevice As AirDevice)
        Dim pnlButtons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        ' RightToLeft flow with Cancel added first puts Cancel at the right edge and OK to its
        ' left.
        pnlButtons.Controls.AddRange(New Control() {Me.btnCancel, Me.btnOK})
        ' The label is added before the button panel, so the panel docks to the bottom first and
        ' the label's Fill takes only the space left above it.
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(pnlButtons)
        ' Enter presses OK and Esc presses Cancel, and their DialogResult closes a ShowDialog call
        ' with that result.
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Property ShowOKButton As Boolean
        Get
            Return Me.mblnShowOK
        End Get
        Set(value As Boolean)
            Me.mblnShowOK = value
            Me.btnOK.Visible = value
        End Set
    End Property

    Public Property ShowCancelButton As Boolean
        Get
            Return Me.mblnShowCancel
        End Get
        Set(value As Boolean)
            Me.mblnShowCancel = value
            Me.btnCancel.Visible = value
        End Set
    End Property

End Class
