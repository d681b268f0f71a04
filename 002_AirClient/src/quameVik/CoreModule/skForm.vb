Namespace Global.quameVik.CoreModule

    ''' <summary>
    ''' Base form of the sk* windows: InitControls and SetInterface run when the form loads,
    ''' RefreshLanguage runs SetInterface again, BeforeFormClose runs when it closes.
    ''' </summary>
    Public Class skForm
        Inherits System.Windows.Forms.Form

        Protected Overridable Sub InitControls()
        End Sub

        Protected Overridable Sub SetInterface()
        End Sub

        Protected Overridable Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)
        End Sub

        ''' <summary>
        ''' Reapplies the interface texts.
        ''' </summary>
        Public Overridable Sub RefreshLanguage()
            Me.SetInterface()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            Me.InitControls()
            Me.SetInterface()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            Dim blnCancel As Boolean = e.Cancel
            Me.BeforeFormClose(blnCancel)
            e.Cancel = blnCancel
            MyBase.OnFormClosing(e)
        End Sub

    End Class

End Namespace
