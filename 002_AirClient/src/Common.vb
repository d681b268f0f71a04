''' <summary>
''' Shared helpers of the screens.
''' </summary>
Public NotInheritable Class Common

    Public Shared Sub CopyImageToClipboard(ByVal img As Image)
        If img IsNot Nothing Then Clipboard.SetImage(img)
    End Sub

    ''' <summary>
    ''' The program's settings, kept in the user's settings file across runs.
    ''' </summary>
    Public NotInheritable Class AppSettings
        Inherits Configuration.ApplicationSettingsBase

        Private Shared ReadOnly mSettings As New AppSettings()

        ''' <summary>
        ''' The last area chosen for a screenshot; saved when set, so the next run restores it.
        ''' </summary>
        Public Shared Property ScreenshotRectangle As Rectangle
            Get
                Return mSettings.LastScreenshotRectangle
            End Get
            Set(value As Rectangle)
                mSettings.LastScreenshotRectangle = value
                mSettings.Save()
            End Set
        End Property

        <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("0, 0, 0, 0")>
        Public Property LastScreenshotRectangle As Rectangle
            Get
                Return CType(Me("LastScreenshotRectangle"), Rectangle)
            End Get
            Set(value As Rectangle)
                Me("LastScreenshotRectangle") = value
            End Set
        End Property
    End Class

End Class
