''' <summary>
''' Program utilities.
''' </summary>
Public NotInheritable Class Utils

    Public NotInheritable Class Log
        ''' <summary>
        ''' The time stamps of log lines and saved files use.
        ''' </summary>
        Public Shared ReadOnly Property LogTime As DateTime
            Get
                Return DateTime.Now
            End Get
        End Property
    End Class

End Class
