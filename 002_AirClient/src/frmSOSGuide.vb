' Borderless, fixed-size guide dialog centred on screen, whose start button raises OnSkip for the
' owner to handle.
Imports quameVik.Android

Public Class frmSOSGuide
    Public Event OnSkip(sender As frmSOSGuide)

    Public Sub New()

        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(545, 440)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Base setup runs first, then maximize and minimize are disabled and the button is wired.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        MaximizeBox = False
        MinimizeBox = False
        btnStart.Image = My.Resources.btn_download
        AddHandler btnStart.Click, AddressOf btnStart_Click
    End Sub
    Private Sub btnStart_Click(sender As Object, e As EventArgs)
        RaiseEvent OnSkip(Me)
    End Sub

End Class
