Namespace Global.quameVik.CoreFoundation

    Public Module DateTimeExtension

        ''' <summary>
        ''' Formats the time with strFormat; an empty format gives "yyyyMMddHHmmss", fit for a file name.
        ''' </summary>
        <Extension()>
        Public Function ToResponseFormat(ByVal dt As DateTime, ByVal strFormat As String) As String
            If String.IsNullOrEmpty(strFormat) Then strFormat = "yyyyMMddHHmmss"
            Return dt.ToString(strFormat)
        End Function

    End Module

End Namespace
