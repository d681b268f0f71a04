Namespace Global.quameVik

    Public NotInheritable Class Utils

        ''' <summary>
        ''' The given time in the local time zone; a time of unspecified kind is taken as UTC.
        ''' </summary>
        Public Shared Function GetCurrentTimeInLocalTimeZone(ByVal dtServer As DateTime) As DateTime
            If dtServer.Kind = DateTimeKind.Local Then Return dtServer
            Return DateTime.SpecifyKind(dtServer, DateTimeKind.Utc).ToLocalTime()
        End Function

    End Class

End Namespace
