Namespace Global.quameVik.CoreFoundation

    ''' <summary>
    ''' The program's one text lookup. It reads Resources\Language\en.lang beside the executable
    ''' once (UTF-8, one key=value a line, # starts a comment); a key the file does not hold comes
    ''' back unchanged.
    ''' </summary>
    Public Class LanguageInterface

        Private Shared ReadOnly mInstance As New LanguageInterface()
        Private ReadOnly mDictText As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Shared ReadOnly Property Instance As LanguageInterface
            Get
                Return mInstance
            End Get
        End Property

        Private Sub New()
            Dim strFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Language", "en.lang")
            If Not File.Exists(strFile) Then Return
            For Each strLine As String In File.ReadAllLines(strFile)
                Dim intPos As Integer = strLine.IndexOf("="c)
                If intPos > 0 AndAlso Not strLine.StartsWith("#") Then Me.mDictText(strLine.Substring(0, intPos)) = strLine.Substring(intPos + 1)
            Next
        End Sub

        Public Function T(ByVal key As String) As String
            Dim strText As String = Nothing
            If key IsNot Nothing AndAlso Me.mDictText.TryGetValue(key, strText) Then Return strText
            Return key
        End Function

        Public Function GetString(ByVal key As String) As String
            Return Me.T(key)
        End Function

        Public Function GetLangString(ByVal key As String) As String
            Return Me.T(key)
        End Function

    End Class

End Namespace
