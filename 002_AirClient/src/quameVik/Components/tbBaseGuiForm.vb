Namespace Global.quameVik.Components

    ''' <summary>
    ''' Base of the program's windows. InitCustomComponents runs InitControls and then SetInterface
    ''' once: when a constructor calls it, or else when the form loads. BeforeFormClose runs when
    ''' the form is closing and can cancel it.
    ''' </summary>
    Public Class tbBaseGuiForm
        Inherits Form

        Protected mApplication As Global.AirClient.IApplication
        Private mblnInitialized As Boolean

        Public Sub New()
            MyBase.New()
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Sub New(ByVal application As Global.AirClient.IApplication)
            Me.New()
            Me.mApplication = application
        End Sub

        Protected Sub InitCustomComponents()
            If Me.mblnInitialized Then Return
            Me.mblnInitialized = True
            Me.InitControls()
            Me.SetInterface()
        End Sub

        Protected Overridable Sub InitControls()
        End Sub

        Protected Overridable Sub SetInterface()
        End Sub

        Protected Overridable Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
        End Sub

        ''' <summary>Closes the form, from any thread.</summary>
        Public Sub CloseForm()
            If Me.InvokeRequired Then
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Else
                Me.Close()
            End If
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            ' A transparent window has no skin image here, so it is shown white (as frmPngBase does).
            If Me.BackColor = Color.Transparent Then Me.BackColor = Color.White
            Me.InitCustomComponents()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            Dim blnCancel As Boolean = e.Cancel
            Me.BeforeFormClose(blnCancel)
            e.Cancel = blnCancel
            MyBase.OnFormClosing(e)
        End Sub

    End Class

End Namespace
