' Shows a three-step progress indicator for pushing a file. SetStepText fills the three step
' labels from language keys under the AirDroid.Files.PushFile. prefix, then realigns them. Step
' swaps each step's image between unfinished and finished and darkens finished labels. LineLength
' only sets PictureBox1's height.
Imports quameVik.Components
Imports quameVik.CoreFoundation
Imports System.Environment
Public Class ucPushFileStep
    Dim LanguageItem As LanguageInterface = ClientLanguage.Config.quameVik.LanguageItem
    Sub SetStepText(ByVal strStep1 As String, ByVal strStep2 As String, ByVal strStep3 As String)
        Dim strLanguagePath As String = "AirDroid.Files.PushFile."
        lblStep1.Text = LanguageItem.GetLangString(strLanguagePath & strStep1).Replace("%app_name%", GlobalConstants.APP_NAME)
        lblStep2.Text = LanguageItem.GetLangString(strLanguagePath & strStep2).Replace("%app_name%", GlobalConstants.APP_NAME)
        lblStep3.Text = LanguageItem.GetLangString(strLanguagePath & strStep3).Replace("%app_name%", GlobalConstants.APP_NAME)
        ' Alignment must follow the text changes because it reads the labels' preferred widths,
        ' which depend on the new text.
        AlignStepLabels()
    End Sub
    WriteOnly Property LineLength() As Integer
        Set(ByVal value As Integer)
            PictureBox1.Height = value
        End Set
    End Property

    Private iPushFileStep As Integer
    Private Sub AlignStepLabels()
        Dim intStep2Left, intStep3Left As Integer
        ' Each label's Left is derived from the previous label's extra preferred width; for
        ' example, lblStep1 Left 10, Width 60 and PreferredWidth 80 give lblStep2.Left = 10 + 80 -
        ' 60 = 30.
        intStep2Left = lblStep1.Left + lblStep1.PreferredWidth - lblStep1.Width
        intStep3Left = lblStep2.Left + lblStep2.PreferredWidth - lblStep2.Width
        lblStep2.Left = intStep2Left
        lblStep3.Left = intStep3Left
    End Sub

    WriteOnly Property [Step]() As PushStep
        Set(ByVal value As PushStep)
            ' All images are reset to unfinished on every set, but label colours are only ever
            ' darkened here, never restored.
            iPushFileStep = value
            picStep1.Image = My.Resources.ResourcesText.status_45_unfinish
            picStep2.Image = My.Resources.ResourcesText.status_46_unfinish
            picStep3.Image = My.Resources.ResourcesText.status_47_unfinish
            ' Steps are cumulative: 2 finishes steps 1 and 2, 0 or less finishes none, and 3 or
            ' more finishes all three.
            If value >= 1 Then
                picStep1.Image = My.Resources.ResourcesText.status_45_finish
                lblStep1.ForeColor = Color.FromArgb(51, 51, 51)
            End If
            If value >= 2 Then
                picStep2.Image = My.Resources.ResourcesText.status_46_finish
                lblStep2.ForeColor = Color.FromArgb(51, 51, 51)
            End If
            If value >= 3 Then
                picStep3.Image = My.Resources.ResourcesText.status_47_finish
                lblStep3.ForeColor = Color.FromArgb(51, 51, 51)
            End If
        End Set
    End Property

    Private mExpectWidth As Integer
    ''' <summary>
    ''' Readable from outside but settable only within the class; the backing field starts at 0.
    ''' </summary>
    Property ExpectWidth As Integer
        Get
            Return mExpectWidth
        End Get
        Private Set(ByVal value As Integer)
            mExpectWidth = value
        End Set
    End Property
End Class
