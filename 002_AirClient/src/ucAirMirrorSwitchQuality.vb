' Lets the user pick a screenshot quality of LD, SD or HD. The SD and HD choices appear only when
' the values passed for them are nonzero, and the constructor pre-checks the choice whose value
' equals the current quality. OK copies the checked choice into Quality and raises OnOK; Cancel
' raises OnCancel and leaves Quality as it was.
Imports quameVik
Imports quameVik.Android

Public Class ucAirMirrorSwitchQuality
    Public Event OnOK As EventHandler
    Public Event OnCancel As EventHandler
    Private _currentLanguage As CoreFoundation.LanguageInterface
    Private _quality As ScreenshotDefinition
    Public Sub New(quality As ScreenshotDefinition, LDValue As ScreenshotDefinition, SDValue As ScreenshotDefinition, HDValue As ScreenshotDefinition, Optional blnIsStreaming As Boolean = False)

        ' This call is required by the designer.
        InitializeComponent()


        rdbLD.CheckedImage = CoreFoundation.Theme.DRadioButtonChecked
        rdbLD.Image = CoreFoundation.Theme.DRadioButtonUnChecked
        rdbSD.CheckedImage = CoreFoundation.Theme.DRadioButtonChecked
        rdbSD.Image = CoreFoundation.Theme.DRadioButtonUnChecked
        rdbHD.CheckedImage = CoreFoundation.Theme.DRadioButtonChecked
        rdbHD.Image = CoreFoundation.Theme.DRadioButtonUnChecked

        ' A ScreenshotDefinition converts to Boolean as True when nonzero, so a zero SDValue hides
        ' the SD choice.
        If SDValue Then
            Me.rdbSD.Visible = True
        Else
            Me.rdbSD.Visible = False
        End If

        If HDValue Then
            Me.rdbHD.Visible = True
        Else
            Me.rdbHD.Visible = False
        End If

        Me._quality = quality
        ' Tested in LD, SD, HD order, so if two values are equal the first one wins; if none
        ' matches, no choice is checked.
        If quality = LDValue Then
            rdbLD.Checked = True
        ElseIf quality = SDValue Then
            rdbSD.Checked = True
        ElseIf quality = HDValue Then
            rdbHD.Checked = True
        End If
    End Sub

    Public Property Quality As ScreenshotDefinition
        Get
            Return Me._quality
        End Get
        Set(value As ScreenshotDefinition)
            Me._quality = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the fixed LD, SD or HD members rather than the values given to the constructor. If
    ''' nothing is checked, Quality keeps its earlier value.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If rdbLD.Checked Then
            Me._quality = ScreenshotDefinition.LD
        ElseIf rdbSD.Checked Then
            Me._quality = ScreenshotDefinition.SD
        ElseIf rdbHD.Checked Then
            Me._quality = ScreenshotDefinition.HD
        End If
        ' The event args are Nothing; handlers read the choice from Quality.
        RaiseEvent OnOK(Me, Nothing)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        RaiseEvent OnCancel(Me, Nothing)
    End Sub

End Class
