Namespace Global.quameVik.CoreFoundation

    ''' <summary>
    ''' Names the forms use without a qualifier: the application name put in place of
    ''' "%app_name%" and the shared language lookup.
    ''' </summary>
    Public Module GlobalConstants

        Public Const APP_NAME As String = "AirClient"

        Public ReadOnly Property LanguageItem As LanguageInterface
            Get
                Return LanguageInterface.Instance
            End Get
        End Property

    End Module

End Namespace
